' Works out which order, pickup stop and dropoff stop a freight bill being audited refers to,
' adding placeholder rows to the load's DataSet when any are missing, and opens a linked freight
' bill for editing in a modal form. The charge path starts from the invoice's orders and finds
' stops through the first order. The cost path starts from the invoice's stops and finds orders
' through the pickup stop. Both leave their results in shared fields: mobjDROrders, mobjDRPickup,
' mobjDRDropoff, mobjDRPickupLSOs and mobjDRDropoffLSOs. A stop field is filled only while it is
' Nothing, so the stop fields must be clear before either path runs.
Option Compare Text

#Region " Imports "

Imports BridaLin.ClientObjects
Imports BridaLin.GeneralEnums

#End Region

Partial Public Class frmAuditInvoice
    Inherits frmTFBase

#Region " Class Member Variables "

#End Region

#Region " Control Arrays "

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Handler for an "other freight bill" menu item. The item's Tag holds the linked invoice's ID.
    ''' The handler pushes this form's edits into the DataSet, opens the linked bill modally, then
    ''' either commits or rolls back every pending change in the load's DataSet depending on the
    ''' dialog result.
    ''' </summary>
    Private Sub OpenOtherFreightBill(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Create a new freight bill form to show the linked freight bill.

        Dim frmInvoice As frmLoadInvoice
        Dim intInvoiceID As Integer
        Dim drInvoice As DataRow

        Try
            ' Tag is an Object, and assigning it to an Integer converts it at run time. A Tag that
            ' is not numeric throws, and the Catch below displays the error.
            intInvoiceID = DirectCast(sender, MenuItem).Tag
            ' Rows.Find searches on the LoadInvoices primary key, so the Tag must hold that key
            ' value. Find returns Nothing when no row matches.
            drInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intInvoiceID)

            If drInvoice Is Nothing Then

                ' Thrown only so the shared Catch block displays the message.
                Throw New Exception("Could Not find freight bill in underlying dataset.")

            Else

                ' Copies the audit form's current values into the DataSet before the other form
                ' reads it. On False the handler exits at once, but the Finally block still runs
                ' UpdateUI.
                If Not UpdateDataSetValues() Then Exit Sub
                ' The editor form is built for the linked row's LoadInvoiceType value.
                frmInvoice = New frmLoadInvoice(drInvoice.Item("LoadInvoiceType").ToString())

                ' A read-only audit form always opens the linked bill read-only. Otherwise the
                ' row's own lock status decides: an empty string means editable, and any other
                ' text is shown to the user and forces read-only.
                If Me.IsReadOnly Then

                    frmInvoice.IsReadOnly = True

                Else

                    Dim strReadOnlyStatus As String = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intInvoiceID, "LoadInvoice", pobjUser.UserInfo)

                    If strReadOnlyStatus <> "" Then

                        MsgBox(strReadOnlyStatus, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, pstrMsgBoxTitle)
                        frmInvoice.IsReadOnly = True

                    End If

                End If

                ' The other form gets this form as ReturnForm, plus the row and the load object it
                ' edits in place.
                frmInvoice.ReturnForm = Me

                frmInvoice.SetInvoiceDataRow(drInvoice, mobjLoad)

                ' Only DialogResult.OK counts as a change. Any other result, such as closing the
                ' form, falls through to RejectChanges.
                If frmInvoice.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                    ' Changes were made to the linked freight bill so set a flag to save the load when the audit
                    ' invoice form is saved.

                    Modify()

                    ' AcceptChanges and RejectChanges act on every table in the DataSet, including
                    ' values just copied in by UpdateDataSetValues, not only on the linked bill's
                    ' rows.
                    mobjLoad.LoadDataSet.AcceptChanges()

                    ' Reload the other freight bill menu to show any changes made to the linked freight bill.

                    SetupOtherFreightBillMenu()

                Else

                    ' No changes were made to the linked freight bill so don't save the data when saving the audit invoice.

                    mobjLoad.LoadDataSet.RejectChanges()

                End If

            End If

        Catch er As Exception

            ' Covers the lookup failure above as well as any error from the other form or its
            ' setup.
            ShowErrorMsg(er)

        Finally

            ' Runs on every path, including the early Exit Sub, when frmInvoice is still Nothing
            ' and is skipped.
            If Not frmInvoice Is Nothing Then frmInvoice.Dispose()
            drInvoice = Nothing
            UpdateUI()

        End Try

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Marks the item panel as non-US when either stop has a country that is not blank and not
    ''' "US". Under Option Compare Text the check ignores case. For example, pickup "US" with
    ''' dropoff "CA" gives False, while pickup "" with dropoff "us" gives True. If either stop row
    ''' is Nothing, IsUS keeps its previous value.
    ''' </summary>
    Private Sub SetItemPanelProperties()

        If Not mobjDRPickup Is Nothing And Not mobjDRDropoff Is Nothing Then

            If (mobjDRPickup.Item("StopCountry").ToString.Trim <> "" And mobjDRPickup.Item("StopCountry").ToString.Trim <> "US") Or _
                (mobjDRDropoff.Item("StopCountry").ToString.Trim <> "" And mobjDRDropoff.Item("StopCountry").ToString.Trim <> "US") Then

                Me.panInvoiceItems.IsUS = False

            Else

                Me.panInvoiceItems.IsUS = True

            End If

        End If

        If Not (mobjLoad Is Nothing) Then

            ' The measurement system is passed through as text from the load row, whatever the
            ' stop rows hold.
            panInvoiceItems.SystemOfMeasurement = mobjLoad.LoadDataRow("SystemOfMeasurement").ToString()

        End If

    End Sub

    ''' <summary>
    ''' The results go into the shared order, stop and stop-order fields; the function itself sets
    ''' no return value. The invoice's orders come first, and the pickup and dropoff are then taken
    ''' from the first order's stop links.
    ''' </summary>
    Private Function GetChargeInvoiceReferences()

        ' Get the order and stop references that are required to save charge invoice items.

        Dim drLO As DataRow
        Dim arrDRLOs() As DataRow
        Dim drLSO As DataRow

        Try

            ' Child rows through the LoadInvoicesToLoadInvoiceOrders relation: the links between
            ' this invoice and its orders.
            arrDRLOs = mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")

            If arrDRLOs.Length = 0 Then

                ' There are no load invoice orders for this invoice so we need to create one.

                ' Create a new automatically-added load order.
                ReDim mobjDROrders(0)
                ' Placeholder order. OrderSequence is the table's row count plus one, so with 3
                ' existing orders it gets 4. Equipment type and IsUS come from the user's
                ' defaults.
                mobjDROrders(0) = mobjLoad.LoadDataSet.Tables("LoadOrders").NewRow
                mobjDROrders(0).Item("LoadOrderID") = 0
                mobjDROrders(0).Item("LoadID") = mobjDRInvoice.Item("LoadID")
                mobjDROrders(0).Item("OrderSequence") = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Count + 1
                mobjDROrders(0).Item("EquipmentTypeID") = pobjUser.DefaultEquipmentTypeID
                mobjDROrders(0).Item("IsUS") = pobjUser.DefaultCountry = "US"
                mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Add(mobjDROrders(0))

                ' Create a new automatically-added load invoice order.
                drLO = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow
                drLO.Item("LoadOrderID") = mobjDROrders(0).Item("LoadOrderID")
                ' The link row copies the screen ID from the added order row. Orders are found
                ' later in this file by LoadOrderScreenID, not by LoadOrderID, which is 0 here.
                drLO.Item("LoadOrderScreenID") = mobjDROrders(0).Item("LoadOrderScreenID")
                drLO.Item("LoadInvoiceID") = mobjDRInvoice.Item("LoadInvoiceID")
                drLO.Item("LoadInvoiceScreenID") = mobjDRInvoice.Item("LoadInvoiceScreenID")
                ' The invoice has no order links yet at this point, so the count is 0 and the
                ' sequence is 1.
                drLO.Item("OrderSequence") = mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders").Length + 1
                mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(drLO)

            Else

                ' Shows a warning only. Every linked order is still collected below, but stops are
                ' taken from element 0 alone.
                If arrDRLOs.Length > 1 Then

                    ' There is more than one order on this freight bill so display a warning to the user.

                    MsgBox("Warning: There are multiple orders on this invoice. Only the first order will be displayed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

                End If

                ' Array slots follow the order of the link rows. A link whose LoadOrderScreenID
                ' matches no order aborts the whole lookup.
                ReDim mobjDROrders(arrDRLOs.Length - 1)
                Dim i As Integer = 0
                For Each drLSO In arrDRLOs

                    ' Find the load order in the data set.

                    drLO = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(drLSO.Item("LoadOrderScreenID"))

                    If drLO Is Nothing Then

                        Throw New Exception("Could not find order in underlying data table.")

                    Else
                        mobjDROrders(i) = drLO
                        i += 1
                    End If

                Next

            End If

            ' Get the pickup and dropoff stop references.

            arrDRLOs = mobjDROrders(0).GetChildRows("LoadOrdersToLoadStopOrders")

            ' arrDRLOs is reused here for the first order's stop links. Only that order's stops
            ' are considered.
            For Each drLSO In arrDRLOs

                ' Find the load stop in the data set.

                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drLSO.Item("LoadStopScreenID"))

                ' Under Option Compare Text the "P" and "D" tests ignore case. Rows with any other
                ' value are skipped. The first pickup found is kept, and a second one defers to
                ' the invoice's recorded origin stop.
                If drLO.Item("PickupOrDropoff") = "P" Then

                    If mobjDRPickup Is Nothing Then

                        mobjDRPickup = drLO

                    Else

                        Try
                            ' Makes this invoice the load's current invoice so its origin stop
                            ' screen ID can be read. Any failure in either call is reported with
                            ' the fixed message below.
                            mobjLoad.SetCurrentLoadInvoice(Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceScreenID")))
                            mobjDRPickup = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.OriginLoadStopScreenID)
                        Catch er As Exception
                            Throw New Exception("An error occured attempting to determine the pickup stop on a multi-stop load.")
                        End Try

                        ' Nothing here means the recorded origin screen ID matched no stop, so a
                        ' bill with several pickups cannot be resolved.
                        If mobjDRPickup Is Nothing Then
                            Throw New Exception("This freight bill cannot be opened for auditing because it has more than one pickup." & ControlChars.CrLf & _
                                                "A freight bill must have only one pickup to open for auditing.")
                            ' this exception is caught and displayed in the validate function
                        End If
                    End If

                ElseIf drLO.Item("PickupOrDropoff") = "D" Then

                    ' Mirrors the pickup rule, using the invoice's recorded destination stop.
                    If mobjDRDropoff Is Nothing Then

                        mobjDRDropoff = drLO

                    Else

                        Try
                            mobjLoad.SetCurrentLoadInvoice(Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceScreenID")))
                            mobjDRDropoff = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.DestinationLoadStopScreenID)
                        Catch er As Exception
                            Throw New Exception("An error occured attempting to determine the destination stop on a multi-stop load.")
                        End Try

                        ' Same outcome as for pickups: an unresolved destination stops the audit.
                        If mobjDRDropoff Is Nothing Then
                            Throw New Exception("This freight bill cannot be opened for auditing because it has more than one dropoff." & ControlChars.CrLf & _
                                                "A freight bill must have only one dropoff to open for auditing.")
                            ' this exception is caught and displayed in the validate function
                        End If
                    End If

                End If

            Next

            ' Create new load stops and load stop orders on the fly if none exist.

            If mobjDRPickup Is Nothing Then
                ' Add a new pickup load stop.
                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").NewRow
                ' Placeholder pickup stop on the first load in the Loads table. StopSequence is
                ' the row count plus one, so with 2 existing stops it gets 3, and a dropoff added
                ' next gets 4.
                drLO.Item("LoadID") = mobjLoad.LoadDataSet.Tables("Loads").Rows(0)("LoadID")
                drLO.Item("LoadStopID") = 0
                drLO.Item("PickupOrDropoff") = "P"
                drLO.Item("StopSequence") = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drLO)

                ' Add a new pickup load stop order.
                mobjDRPickup = drLO
                ' Links the new stop to the first order through LoadStopOrders, so the
                ' GetChildRows calls at the end of the method find it.
                drLO = mobjLoad.LoadDataSet.Tables("LoadStopOrders").NewRow
                drLO.Item("LoadStopOrderID") = 0
                drLO.Item("LoadStopID") = mobjDRPickup.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRPickup.Item("LoadStopScreenID")
                drLO.Item("LoadOrderID") = mobjDROrders(0).Item("LoadOrderID")
                drLO.Item("LoadOrderScreenID") = mobjDROrders(0).Item("LoadOrderScreenID")
                drLO.Item("OrderSequence") = mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Add(drLO)
            End If

            ' Runs after any pickup placeholder has been added, so a new dropoff's StopSequence is
            ' one higher than a new pickup's.
            If mobjDRDropoff Is Nothing Then
                ' Add a new dropoff load stop.
                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").NewRow
                drLO.Item("LoadID") = mobjLoad.LoadDataSet.Tables("Loads").Rows(0)("LoadID")
                drLO.Item("LoadStopID") = 0
                drLO.Item("PickupOrDropoff") = "D"
                drLO.Item("StopSequence") = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drLO)

                ' Add a new dropoff load stop order.
                mobjDRDropoff = drLO
                drLO = mobjLoad.LoadDataSet.Tables("LoadStopOrders").NewRow
                drLO.Item("LoadStopOrderID") = 0
                drLO.Item("LoadStopID") = mobjDRDropoff.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRDropoff.Item("LoadStopScreenID")
                drLO.Item("LoadOrderID") = mobjDROrders(0).Item("LoadOrderID")
                drLO.Item("LoadOrderScreenID") = mobjDROrders(0).Item("LoadOrderScreenID")
                drLO.Item("OrderSequence") = mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Add(drLO)
            End If

            ' Get the load stop order rows for the pickup and dropoff.

            mobjDRPickupLSOs = mobjDRPickup.GetChildRows("LoadStopsToLoadStopOrders")
            ' Captured after any placeholders are added, so these arrays include the new link
            ' rows.
            mobjDRDropoffLSOs = mobjDRDropoff.GetChildRows("LoadStopsToLoadStopOrders")

        Catch er As Exception

            ' Passes every error to the caller. The comments above say the caller's validate
            ' function shows the multi-stop messages.
            Throw er

        Finally

            ' Clears the local references; the rows themselves stay in the DataSet.
            If Not drLO Is Nothing Then drLO = Nothing
            If Not drLSO Is Nothing Then drLSO = Nothing
            If Not arrDRLOs Is Nothing Then arrDRLOs = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Reverses the charge path. Stops come from the invoice's LoadInvoiceStops links, and orders
    ''' are then taken from the pickup stop's order links. A multi-stop warning is shown once the
    ''' stops are settled.
    ''' </summary>
    Private Function GetCostInvoiceReferences()

        ' Get the pickup and dropoff references that are required to save cost invoice items.

        Dim drLO As DataRow
        Dim drLSO As DataRow
        Dim arrDRLSOs() As DataRow
        Dim intCount As Integer
        ' Set only when a second pickup or dropoff was resolved through the invoice's recorded
        ' origin or destination. An unresolved one throws before this flag is set.
        Dim blnMultipleStops As Boolean = False

        Try
            ' Get the pickup and dropoff stop load stops.

            For Each drLSO In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

                ' Find the load stop in the data set.

                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drLSO.Item("LoadStopScreenID"))

                ' Same first-wins, then recorded-stop rule as the charge path, with
                ' case-insensitive "P" and "D" tests.
                If drLO.Item("PickupOrDropoff") = "P" Then

                    If mobjDRPickup Is Nothing Then

                        mobjDRPickup = drLO

                    Else

                        Try
                            mobjLoad.SetCurrentLoadInvoice(Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceScreenID")))
                            mobjDRPickup = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.OriginLoadStopScreenID)
                        Catch er As Exception
                            Throw New Exception("An error occured attempting to determine the origin stop on a multi-stop load.")
                        End Try

                        If mobjDRPickup Is Nothing Then
                            Throw New Exception("This freight bill cannot be opened for auditing because it has more than one pickup." & ControlChars.CrLf & _
                                                "A freight bill must have only one pickup to open for auditing.")
                            ' this exception is caught and displayed in the validate funtion
                        End If

                        ' Reached only when the recorded origin stop was found.
                        blnMultipleStops = True

                    End If

                ElseIf drLO.Item("PickupOrDropoff") = "D" Then

                    If mobjDRDropoff Is Nothing Then

                        mobjDRDropoff = drLO

                    Else

                        Try
                            mobjLoad.SetCurrentLoadInvoice(Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceScreenID")))
                            mobjDRDropoff = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.DestinationLoadStopScreenID)
                        Catch er As Exception
                            Throw New Exception("An error occured attempting to determine the destination stop on a multi-stop load.")
                        End Try

                        If mobjDRDropoff Is Nothing Then
                            Throw New Exception("This freight bill cannot be opened for auditing because it has more than one dropoff." & ControlChars.CrLf & _
                                                "A freight bill must have only one dropoff to open for auditing.")
                            ' this exception is caught and displayed in the validate funtion
                        End If

                        ' Reached only when the recorded destination stop was found.
                        blnMultipleStops = True

                    End If

                End If

            Next

            ' Create new load stops on the fly if none exist.

            If mobjDRPickup Is Nothing Then

                ' Placeholder pickup. Here it is tied to the invoice through LoadInvoiceStops,
                ' because no order is known yet. Order links for it are added below if needed.
                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").NewRow
                drLO.Item("LoadID") = mobjLoad.LoadDataSet.Tables("Loads").Rows(0)("LoadID")
                drLO.Item("LoadStopID") = 0
                drLO.Item("PickupOrDropoff") = "P"
                drLO.Item("StopSequence") = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drLO)

                mobjDRPickup = drLO

                ' Without this invoice link, the next run would not find the new stop through
                ' LoadInvoicesToLoadInvoiceStops.
                drLO = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow
                drLO.Item("LoadStopID") = mobjDRPickup.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRPickup.Item("LoadStopScreenID")
                drLO.Item("LoadInvoiceID") = mobjDRInvoice.Item("LoadInvoiceID")
                drLO.Item("LoadInvoiceScreenID") = mobjDRInvoice.Item("LoadInvoiceScreenID")
                mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(drLO)

            End If

            If mobjDRDropoff Is Nothing Then

                ' StopSequence is the count plus one, taken after any pickup placeholder, so it is
                ' one higher than that pickup's.
                drLO = mobjLoad.LoadDataSet.Tables("LoadStops").NewRow
                drLO.Item("LoadID") = mobjLoad.LoadDataSet.Tables("Loads").Rows(0)("LoadID")
                drLO.Item("LoadStopID") = 0
                drLO.Item("PickupOrDropoff") = "D"
                drLO.Item("StopSequence") = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drLO)

                mobjDRDropoff = drLO

                drLO = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow
                drLO.Item("LoadStopID") = mobjDRDropoff.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRDropoff.Item("LoadStopScreenID")
                drLO.Item("LoadInvoiceID") = mobjDRInvoice.Item("LoadInvoiceID")
                drLO.Item("LoadInvoiceScreenID") = mobjDRInvoice.Item("LoadInvoiceScreenID")
                mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(drLO)

            End If

            ' The warning appears only after both stops are resolved or created.
            If blnMultipleStops Then

                ' There is more than one stop on this freight bill so display a warning to the user.

                MsgBox("Warning! Multiple stops were found on this shipment. Only the origin and destination are displayed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

            End If

            ' Get the pickup and dropoff order references.

            arrDRLSOs = mobjDRPickup.GetChildRows("LoadStopsToLoadStopOrders")
            mobjDRDropoff.GetChildRows("LoadStopsToLoadStopOrders")

            ' Only the pickup stop's order links decide this branch. With none, one placeholder
            ' order is created and linked to both the pickup and the dropoff.
            If arrDRLSOs.Length = 0 Then

                ' There are no load stop orders. Create an orders on the fly to hold the freight data.

                ReDim mobjDROrders(0)

                mobjDROrders(0) = mobjLoad.LoadDataSet.Tables("LoadOrders").NewRow
                mobjDROrders(0).Item("LoadOrderID") = 0
                mobjDROrders(0).Item("LoadID") = mobjDRInvoice.Item("LoadID")
                ' OrderSequence is the LoadOrders row count plus one, the same rule as in the
                ' charge path.
                mobjDROrders(0).Item("OrderSequence") = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Count + 1
                mobjDROrders(0).Item("EquipmentTypeID") = pobjUser.DefaultEquipmentTypeID
                mobjDROrders(0).Item("IsUS") = (pobjUser.DefaultCountry = "US")
                mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Add(mobjDROrders(0))

                drLO = mobjLoad.LoadDataSet.Tables("LoadStopOrders").NewRow
                drLO.Item("LoadStopOrderID") = 0
                drLO.Item("LoadOrderID") = mobjDROrders(0).Item("LoadOrderID")
                drLO.Item("LoadOrderScreenID") = mobjDROrders(0).Item("LoadOrderScreenID")
                drLO.Item("LoadStopID") = mobjDRPickup.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRPickup.Item("LoadStopScreenID")
                ' Each link's OrderSequence is that stop's current link count plus one. The pickup
                ' has none, so it gets 1. A dropoff that already has 2 links gets 3.
                drLO.Item("OrderSequence") = mobjDRPickup.GetChildRows("LoadStopsToLoadStopOrders").Length + 1
                mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Add(drLO)

                drLO = mobjLoad.LoadDataSet.Tables("LoadStopOrders").NewRow
                drLO.Item("LoadStopOrderID") = 0
                drLO.Item("LoadOrderID") = mobjDROrders(0).Item("LoadOrderID")
                drLO.Item("LoadOrderScreenID") = mobjDROrders(0).Item("LoadOrderScreenID")
                drLO.Item("LoadStopID") = mobjDRDropoff.Item("LoadStopID")
                drLO.Item("LoadStopScreenID") = mobjDRDropoff.Item("LoadStopScreenID")
                drLO.Item("OrderSequence") = mobjDRDropoff.GetChildRows("LoadStopsToLoadStopOrders").Length + 1
                mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Add(drLO)

            Else

                ' Shows a warning only. Every order linked to the pickup is still collected, in
                ' link-row order.
                If arrDRLSOs.Length > 1 Then

                    ' There is more than one order on this freight bill so display a warning to the user.

                    MsgBox("Warning: This invoice has more than one order. Only the first order will be displayed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

                End If

                ' Each order is found by its LoadOrderScreenID. A link to a missing order aborts
                ' the whole lookup.
                ReDim mobjDROrders(arrDRLSOs.Length - 1)
                For intCount = 0 To arrDRLSOs.Length - 1

                    ' Find the load order in the data set.

                    drLO = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(arrDRLSOs(intCount).Item("LoadOrderScreenID"))

                    If drLO Is Nothing Then
                        Throw New Exception("Unable to audit because order could not be found in underlying data table.")
                    Else
                        mobjDROrders(intCount) = drLO
                    End If

                Next

            End If

            ' Get the pickup and dropoff load stop order references.

            mobjDRPickupLSOs = mobjDRPickup.GetChildRows("LoadStopsToLoadStopOrders")
            ' Read again here so they include any link rows added above.
            mobjDRDropoffLSOs = mobjDRDropoff.GetChildRows("LoadStopsToLoadStopOrders")

        Catch er As Exception

            ' Rethrows, as in the charge path, so the caller can show the message.
            Throw er

        Finally

            ' Clears the local references; the rows themselves stay in the DataSet.
            If Not drLO Is Nothing Then drLO = Nothing
            If Not drLSO Is Nothing Then drLSO = Nothing
            If Not arrDRLSOs Is Nothing Then arrDRLSOs = Nothing

        End Try

    End Function

#End Region

#Region " Custom Events "

    ''' <summary>
    ''' Accepts every invoice item: returns True without looking at member.
    ''' </summary>
    Public Function ValidateInvoiceItem(ByRef member As ctlTFInvoiceItem) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Accepts every invoice code: returns True without looking at member.
    ''' </summary>
    Public Function ValidateInvoiceCode(ByRef member As ctlTFInvoiceCode) As Boolean

        Return True

    End Function

#End Region

End Class
