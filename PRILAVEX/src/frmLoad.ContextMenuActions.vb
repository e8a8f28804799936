' Handles context-menu actions and field events on the load form, all working against the
' in-memory load dataset held in mobjLoad. The copy actions build new stop, order, item, invoice
' and charge rows by walking the dataset's parent-child relations and copying column by column.
' They reset database IDs to zero, point screen IDs at the new parent rows, and refresh the screen
' without saving. The actions that call the server, the re-bill notice and the order removal,
' refuse to run while the form has unsaved changes. Each agent code box sets a modified flag on
' TextChanged, and on Leave resolves the code to a contact ID.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports BridaLin.ClientObjects
Imports BridaLin.clsTFEnums

Partial Public Class frmLoad
	Inherits PRILAVEX.frmTFBase

#Region " Windows Code "
#End Region

    ''' <summary>
    ''' Copies the single selected pickup stop into a new dropoff stop, together with copies of its
    ''' orders and their items, and opens the new stop in the stop editor. Accepting the editor
    ''' keeps the rows and refreshes the list; cancelling it rolls the dataset back.
    ''' </summary>
    Private Sub CopyPickupToNewDropoffStop(ByVal sender As Object, ByVal e As EventArgs)
        Dim lintPickupStopScreenID As Integer
        Dim lintCurrentIndex As Integer
        Dim lobjPickupStopDR, lobjDropoffStopDR, lobjDropoffStopOrderDR, lobjDropoffStopOrderItemDR As DataRow
        Dim lobjColumn As DataColumn
        Dim lfrmLoadStop As frmLoadStop
        Dim lintLoadStopScreenID As Integer
        Dim lintLoadStopOrderScreenID As Integer

        Try
            ''do nothing if operation is not enabled
            If lnkLoadStopsAddPick.Enabled = False Then Exit Sub

            ''make sure one stop row is selected
            If tflvwStops.SelectedItems.Count <> 1 Then Exit Sub
            ' Option Compare Text makes this match case-insensitive; any selected stop not shown
            ' as a pickup is ignored.
            If tflvwStops.SelectedItems(0).SubItems(SUBITEM_PICKUPORDROPOFF).Text <> "Pickup" Then Exit Sub

            ''get the load stop ID of the original pickup stop
            lintPickupStopScreenID = CInt(tflvwStops.SelectedItems(0).Tag)
            ' Remembered so the pickup can be selected again if the editor is cancelled.
            lintCurrentIndex = tflvwStops.SelectedItems(0).Index

            ''Get the pickup stop data row
            lobjPickupStopDR = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(lintPickupStopScreenID)

            ''accept changes on form (user has already clicked the copy stop option)
            AcceptScreenValues()    'Don't get sidetracked on copying dropoff details until we confirm Pickup details are correct.

            ''create a new, and empty dropoff row/stop
            lobjDropoffStopDR = mobjLoad.LoadDataSet.Tables("LoadStops").NewRow

            ' Every column of the new stop is filled here: keys and contact IDs become 0, contact
            ' and address text is blanked, sequence and type are set, and all other columns are
            ' copied from the pickup.
            For Each lobjColumn In lobjDropoffStopDR.Table.Columns
                Select Case lobjColumn.ColumnName
                    Case "LoadStopID"
                        lobjDropoffStopDR(lobjColumn.ColumnName) = 0
                    Case "AgentContactID"
                        lobjDropoffStopDR(lobjColumn.ColumnName) = 0
                    Case "LoadStopScreenID"
                        ' This column is not overwritten. The value NewRow already put in the new
                        ' row is kept and captured, so the copied orders below can point at this
                        ' stop.
                        lintLoadStopScreenID = CInt(lobjDropoffStopDR(lobjColumn.ColumnName))
                    Case "StopContactID"
                        lobjDropoffStopDR(lobjColumn.ColumnName) = 0
                    Case "StopContactCode", "StopContactName", "StopAirportCode", "StopName", "StopStreet", "StopCity", "StopState", "StopZip", "StopCountry", "StopContactPersonName", "StopContactPersonPhone", "StopContactPersonFax"
                        'Do not copy stop contact ID, stop contact Code, or stop contact address, 
                        '  These need to be specifically asked for when a new address is created.
                        lobjDropoffStopDR(lobjColumn.ColumnName) = ""
                    Case "StopSequence"
                        ' The count is taken before the new row is added, so with three existing
                        ' stops the dropoff gets sequence 4 and lands last.
                        lobjDropoffStopDR(lobjColumn.ColumnName) = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count + 1
                    Case "PickupOrDropoff"
                        lobjDropoffStopDR(lobjColumn.ColumnName) = "D"
                    Case Else
                        lobjDropoffStopDR(lobjColumn.ColumnName) = lobjPickupStopDR(lobjColumn.ColumnName)
                End Select
            Next
            ' The row is added before the agent is set, because SetStopAgentContactID is given the
            ' stop's screen ID rather than the row.
            mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(lobjDropoffStopDR)

            'Copy Dropoff Stop Agent ID
            SetStopAgentContactID(CInt(lobjDropoffStopDR("LoadStopScreenID")), CInt(lobjPickupStopDR("AgentContactID")), True)

            ''create a new dropoff order with details from the pickup order
            Dim lobjPickupStopOrderDR As DataRow
            ' Each order on the pickup becomes a new order on the dropoff; the relation names tie
            ' orders to stops and items to orders.
            For Each lobjPickupStopOrderDR In lobjPickupStopDR.GetChildRows("LoadStopsToLoadStopOrders")
                lobjDropoffStopOrderDR = mobjLoad.LoadDataSet.Tables("LoadStopOrders").NewRow
                For Each lobjColumn In lobjDropoffStopOrderDR.Table.Columns
                    Select Case lobjColumn.ColumnName
                        Case "LoadStopID"
                            lobjDropoffStopOrderDR(lobjColumn.ColumnName) = 0
                        Case "LoadStopScreenID"
                            ' Points the copy at the new dropoff stop instead of the pickup.
                            lobjDropoffStopOrderDR(lobjColumn.ColumnName) = lintLoadStopScreenID
                        Case "LoadStopOrderID"
                            lobjDropoffStopOrderDR(lobjColumn.ColumnName) = 0
                        Case "LoadStopOrderScreenID"
                            ' As with the stop, the new order's own screen ID is kept and captured
                            ' so its copied items can point at it.
                            lintLoadStopOrderScreenID = CInt(lobjDropoffStopOrderDR(lobjColumn.ColumnName))
                        Case Else
                            lobjDropoffStopOrderDR(lobjColumn.ColumnName) = lobjPickupStopOrderDR(lobjColumn.ColumnName)
                    End Select
                Next
                mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Add(lobjDropoffStopOrderDR)

                'Copy LoadStopOrderItems
                Dim lobjPickupStopOrderItemDR As DataRow
                For Each lobjPickupStopOrderItemDR In lobjPickupStopOrderDR.GetChildRows("LoadStopOrdersToLoadStopOrderItems")
                    lobjDropoffStopOrderItemDR = mobjLoad.LoadDataSet.Tables("LoadStopOrderItems").NewRow
                    For Each lobjColumn In lobjDropoffStopOrderItemDR.Table.Columns
                        Select Case lobjColumn.ColumnName
                            Case "LoadStopOrderScreenID"
                                ' Points the copied item at the new order; every other column is
                                ' copied from the pickup item unchanged.
                                lobjDropoffStopOrderItemDR(lobjColumn.ColumnName) = lintLoadStopOrderScreenID
                            Case "LoadStopOrderID"
                                lobjDropoffStopOrderItemDR(lobjColumn.ColumnName) = 0
                            Case Else
                                lobjDropoffStopOrderItemDR(lobjColumn.ColumnName) = lobjPickupStopOrderItemDR(lobjColumn.ColumnName)
                        End Select
                    Next
                    mobjLoad.LoadDataSet.Tables("LoadStopOrderItems").Rows.Add(lobjDropoffStopOrderItemDR)
                Next
            Next

            ''open up dropoff stop in edit window (in case user wants to make changes before updating database)
            lfrmLoadStop = New frmLoadStop
            lfrmLoadStop.ReturnForm = Me
            ' The editor receives the new row and the whole dataset, and is put in modify mode so
            ' the copied values can be edited before they are accepted.
            lfrmLoadStop.SetStopDataRow(lobjDropoffStopDR, mobjLoad.LoadDataSet)
            lfrmLoadStop.Modify()

            If lfrmLoadStop.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' Only an accepted dropoff reaches the carrier-invoice prompt, the modify state
                ' and the refresh.
                PromptForCarrierInvoiceAddition(lobjDropoffStopDR)

                Modify()
                AcceptScreenValues()
                RefreshScreenFromLoadObject(False, True)

                ''select the newly added dropoff stop
                lintCurrentIndex = tflvwStops.Items.Count - 1
                tflvwStops.Items(lintCurrentIndex).Selected = True
                tflvwStops.SelectedItems(0).EnsureVisible()
            Else
                ' RejectChanges reverts every pending change in the whole dataset since its last
                ' AcceptChanges. This removes the added stop, orders and items together, along
                ' with any other unsaved edits, including those written by AcceptScreenValues
                ' above.
                mobjLoad.LoadDataSet.RejectChanges()

                If lintCurrentIndex >= 0 Then
                    tflvwStops.Items(lintCurrentIndex).Selected = True
                    tflvwStops.SelectedItems(0).EnsureVisible()
                End If
            End If

            ' Exit Sub inside Try still runs Finally, so the editor is disposed on every path.
            Exit Sub
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not lfrmLoadStop Is Nothing Then
                lfrmLoadStop.Dispose()
            End If
            lfrmLoadStop = Nothing
            lobjPickupStopDR = Nothing
            lobjDropoffStopDR = Nothing
            lobjColumn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds and shows a re-bill notification email for the single selected charge invoice. It
    ''' attaches the stored re-bill notice and any weight certificate, and requires the load to be
    ''' saved first.
    ''' </summary>
    Private Sub SendRebillNotification(ByVal sender As Object, ByVal e As EventArgs)
        Dim lintLoadInvoiceScreenID As Integer
        Dim lintLoadInvoiceID As Integer
        Dim lobjInvoiceDR As DataRow
        Dim lfrmSendEmail As frmSendEmail
        Dim lstrEmailBody As String
        Dim larrLoadInvoiceOrderDRs() As DataRow
        Dim lobjLoadOrderDR As DataRow
        Dim lstrBillToEMail As String
        Dim lobjLoadData As DataSet
        Dim lobjImageDR As DataRow
        Dim lblnFoundRebillNotice As Boolean = False
        Try
            '' Verify a single invoice is selected
            If tflvwCharges.SelectedItems.Count <> 1 Then Exit Sub

            ' get the invoice BO ID of the currently selected invoice
            lintLoadInvoiceScreenID = CInt(tflvwCharges.SelectedItems(0).Tag)

            ' Unsaved edits stop the action; the invoice ID used for the server image lookup below
            ' is the stored database ID, not the screen ID.
            If Me.Modified Then
                Throw New Exception("Please save all changes before sending out a re-bill notification.")
            End If

            'Find the invoice datarow
            ''throw exception if not found
            lobjInvoiceDR = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(lintLoadInvoiceScreenID)
            If lobjInvoiceDR Is Nothing Then Throw New System.Exception("Load invoice could not be found in underlying dataset.")
            lintLoadInvoiceID = CInt(lobjInvoiceDR("LoadInvoiceID"))

            ''look up loads associated with this Invoice
            larrLoadInvoiceOrderDRs = lobjInvoiceDR.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
            If larrLoadInvoiceOrderDRs.Length = 0 Then
                Throw New Exception("No orders are linked to this invoice.")
            End If
            ' Only the first order linked to the invoice is used, and only as a fallback source of
            ' the contact email.
            lobjLoadOrderDR = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(larrLoadInvoiceOrderDRs(0)("LoadOrderScreenID"))

            'Get bill to email address
            lstrBillToEMail = lobjInvoiceDR("BillToEmail").ToString.Trim
            ' The invoice's bill-to email wins. The order contact email is used only when the
            ' bill-to email is blank after trimming. If both are blank, the dialog opens with no
            ' recipient added.
            If lstrBillToEMail = "" Then lstrBillToEMail = lobjLoadOrderDR("OrderContactPersonEmail").ToString.Trim

            lfrmSendEmail = New frmSendEmail

            'Add email recipient
            If lstrBillToEMail <> "" Then lfrmSendEmail.AddEmailTo(lstrBillToEMail)
            ' For this one company ID the sender address is overridden; all other companies keep
            ' whatever sender the dialog has.
            If pobjUser.CompanyID = 4 Then lfrmSendEmail.SetFromEmailAddress("billing@carrier.example")
            lfrmSendEmail.SetSubject("Notification of Additional Shipping Charges")

            'Set email body
            lstrEmailBody = "Thank you for choosing " & pobjUser.UserInfo.CompanyName & " for your shipping needs." & vbCrLf & vbCrLf

            lstrEmailBody = lstrEmailBody & "Unfortunately, a correction has been made to one of your shipments resulting in additional charges." & vbCrLf & vbCrLf

            lstrEmailBody = lstrEmailBody & "Please see attached document for explanation of additional charges incurred for shipment " & lobjInvoiceDR("LoadID").ToString & "." & vbCrLf & vbCrLf

            lstrEmailBody = lstrEmailBody & "We appreciate your business and hope you will use " & pobjUser.UserInfo.CompanyName & " for future shipments." & vbCrLf & vbCrLf

            lstrEmailBody = lstrEmailBody & pobjUser.UserInfo.CompanyName & vbCrLf

            lstrEmailBody = lstrEmailBody & pobjUser.UserInfo.CompanyPhone

            lfrmSendEmail.SetBody(lstrEmailBody)

            lfrmSendEmail.LoadID = mobjLoad.LoadID
            lfrmSendEmail.EmailMethod = frmSendEmail.eEmailMethod.RebillNotificationEmail

            ''get the files for the load invoice
            lobjLoadData = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetImagesForRebillNotice(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lintLoadInvoiceID)
            ' Two images is the ceiling, one notice and one certificate. Zero or one image passes
            ' this check; the check for a notice comes after the attaching loop.
            If lobjLoadData.Tables("Images").Rows.Count > 2 Then
                Throw New Exception("This tool is only setup to handle 2 images: 1 rebill notice and 1 weight certificate.  3+ matching images were found for this invoice. Handle manually.")
            End If

            ''attach the re-bill notice and the weight certificate (if present)
            For Each lobjImageDR In lobjLoadData.Tables("Images").Rows
                ' Images of any other type are skipped without error, while two images of the same
                ' listed type would both be attached.
                If Convert.ToInt32(lobjImageDR("ImageTypeID")) = BridaLin.clsTFEnums.ImageTypes.RebillNotice Then
                    lblnFoundRebillNotice = True
                    lfrmSendEmail.AddAttachmentImage(Convert.ToInt32(lobjImageDR("ImageID")), "Re-bill Notice")
                ElseIf Convert.ToInt32(lobjImageDR("ImageTypeID")) = BridaLin.clsTFEnums.ImageTypes.WeightCertificate Then
                    lfrmSendEmail.AddAttachmentImage(Convert.ToInt32(lobjImageDR("ImageID")), "Weight Certificate")
                End If
            Next

            ' The dialog is not shown without a re-bill notice, even if a weight certificate was
            ' found.
            If lblnFoundRebillNotice = False Then
                Throw New Exception("Re-bill Notice not found. Please create and attach to re-bill customer freight bill.")
            End If

            If lfrmSendEmail.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' Load events are reloaded only after the dialog returns OK; a cancelled dialog
                ' leaves them as they were.
                GetLoadEvents()
                MsgBox("Notification Sent!", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If

            Exit Sub
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not lfrmSendEmail Is Nothing Then
                lfrmSendEmail.Dispose()
            End If
            lobjInvoiceDR = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new Charge invoice that mirrors the selected cost invoice. It links the same
    ''' orders, gathered through the cost invoice's stops, and copies all of the cost invoice's
    ''' charge lines. Rows are only added to the dataset and the form is marked modified.
    ''' </summary>
    Private Sub CreateCorrespondingChargeLoadInvoice(ByVal sender As Object, ByVal e As EventArgs)
        Dim lintLoadInvoiceScreenID As Integer
        Dim lobjCostInvoiceDR, lobjChargeInvoiceDR As DataRow
        Dim lobjStopDR As DataRow
        Dim larrLoadStopDRs() As DataRow
        Dim lintStop As Integer
        Dim larrLoadStopOrderDRs() As DataRow
        Dim lintLoadStopOrder As Integer
        Dim lobjLoadStopOrderDR As DataRow
        Dim lobjLoadOrderDR As DataRow
        Dim lblnLoadOrderAlreadyExists As Boolean
        Dim lobjChildDR, lobjLoadInvoiceChargeDR As DataRow
        Dim lobjColumn As DataColumn
        Dim larrLoadInvoiceChargeDRs() As DataRow
        Dim lintItem As Integer

        Try
            '' Verify an invoice is selected
            If tflvwCosts.SelectedItems.Count = 0 Then Exit Sub

            ' get the invoice BO ID of the currently selected invoice
            lintLoadInvoiceScreenID = CInt(tflvwCosts.SelectedItems(0).Tag)

            'Find the invoice datarow
            ''throw exception if not found
            lobjCostInvoiceDR = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(lintLoadInvoiceScreenID)
            If lobjCostInvoiceDR Is Nothing Then Throw New System.Exception("Load invoice could not be found in underlying dataset.")

            'Create a new Charge Load Invoice
            lobjChargeInvoiceDR = CreateNewInvoiceRow("Charge")
            'set default data
            lobjChargeInvoiceDR("MethodOfPayment") = ""
            'add datarow to dataaset
            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(lobjChargeInvoiceDR)

            'create all stops/orders on the charge invoice as found on the cost invoice

            'Loop through all the stops on the origonal costLoadInvoice and add their orders to this new charge invoice
            larrLoadStopDRs = lobjCostInvoiceDR.GetChildRows("LoadInvoicesToLoadInvoiceStops")
            For lintStop = 0 To larrLoadStopDRs.Length - 1
                lobjStopDR = larrLoadStopDRs(lintStop)

                ''add all order on stop
                larrLoadStopOrderDRs = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(lobjStopDR("LoadStopScreenID")).GetChildRows("LoadStopsToLoadStopOrders")
                For lintLoadStopOrder = 0 To larrLoadStopOrderDRs.Length - 1
                    lobjLoadStopOrderDR = larrLoadStopOrderDRs(lintLoadStopOrder)

                    'get the order datarow
                    lobjLoadOrderDR = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(lobjLoadStopOrderDR("LoadOrderScreenID"))

                    'Add the order to the invoice if not already added
                    lblnLoadOrderAlreadyExists = False
                    ' An order served by several stops, for example picked up at one and dropped
                    ' off at another, is linked to the invoice only once. The scan reads the links
                    ' already added during this loop.
                    For Each lobjChildDR In lobjChargeInvoiceDR.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                        ' Option Strict Off lets these two object values be compared late-bound.
                        If lobjChildDR("LoadOrderScreenID") = lobjLoadOrderDR("LoadOrderScreenID") Then
                            lblnLoadOrderAlreadyExists = True
                            Exit For
                        End If
                    Next lobjChildDR

                    If Not lblnLoadOrderAlreadyExists Then
                        'create the invoice order
                        Dim lobjNewLoadInvoiceOrderDR As DataRow
                        lobjNewLoadInvoiceOrderDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow

                        lobjNewLoadInvoiceOrderDR("LoadInvoiceScreenID") = lobjChargeInvoiceDR("LoadInvoiceScreenID")
                        lobjNewLoadInvoiceOrderDR("LoadInvoiceID") = lobjChargeInvoiceDR("LoadInvoiceID")
                        ' The sequence counts rows across the whole LoadInvoiceOrders table, not
                        ' just this invoice; with 5 rows in the table, the new link gets 6.
                        lobjNewLoadInvoiceOrderDR("OrderSequence") = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Count + 1
                        lobjNewLoadInvoiceOrderDR("LoadOrderScreenID") = lobjLoadOrderDR("LoadOrderScreenID")
                        lobjNewLoadInvoiceOrderDR("LoadOrderID") = lobjLoadOrderDR("LoadOrderID")

                        mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(lobjNewLoadInvoiceOrderDR)
                    End If
                Next lintLoadStopOrder

            Next lintStop

            'copy all the charges from the cost invoice to the charges invoice

            'create a new charge datarow for each chargedetail
            larrLoadInvoiceChargeDRs = lobjCostInvoiceDR.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
            For lintItem = 0 To larrLoadInvoiceChargeDRs.Length - 1
                lobjLoadInvoiceChargeDR = larrLoadInvoiceChargeDRs(lintItem)
                lobjChildDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow

                ' Columns are read from the source charge's table, which is the same table as the
                ' new row's, so every name matches.
                For Each lobjColumn In lobjLoadInvoiceChargeDR.Table.Columns
                    Select Case lobjColumn.ColumnName
                        ' Left unset so the new row keeps the screen ID that NewRow gave it.
                        Case "LoadInvoiceChargeScreenID"
                            'ignore
                        Case "LoadInvoiceChargeID"
                            ' The database ID is reset to 0, as for the other copied rows; every
                            ' column not matched here is copied from the cost charge.
                            lobjChildDR("LoadInvoiceChargeID") = 0
                        Case "LoadInvoiceScreenID"
                            lobjChildDR("LoadInvoiceScreenID") = lobjChargeInvoiceDR("LoadInvoiceScreenID")
                        Case "LoadInvoiceID"
                            lobjChildDR("LoadInvoiceID") = lobjChargeInvoiceDR("LoadInvoiceID")
                        Case Else
                            lobjChildDR(lobjColumn.ColumnName) = lobjLoadInvoiceChargeDR(lobjColumn.ColumnName)
                    End Select
                Next

                'Add the new charge datarow to the dataset
                mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(lobjChildDR)
            Next lintItem


            ' Marks the form modified and redraws it from the dataset so the new invoice appears.
            Modify()
            RefreshScreenFromLoadObject(False, True)
            Exit Sub
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            lobjCostInvoiceDR = Nothing
            lobjChargeInvoiceDR = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected order from the load through the server, then reloads the load so the
    ''' screen matches the database.
    ''' </summary>
    Private Sub RemoveLoadOrderFromLoad(ByVal sender As Object, ByVal e As EventArgs)
        Dim lintLoadOrderScreenID As Integer
        Dim lintLoadOrderID As Integer
        Dim lobjLoadOrderDR As DataRow

        Try
            ''do nothing if no order is selected
            If tflvwOrders.SelectedItems.Count = 0 Then Exit Sub

            ''don't allow the operation if the load has not been saved since the last change
            If Modified() Then Throw New System.Exception("Please save all changes before using this feature.")

            ''get the screen ID of the row that is currently selected (to remove later)
            lintLoadOrderScreenID = CInt(tflvwOrders.SelectedItems(0).Tag)
            lobjLoadOrderDR = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(lintLoadOrderScreenID)
            If lobjLoadOrderDR Is Nothing Then Throw New System.Exception("Order could not be found in underlying dataset.")

            ''remove the load order from the load in the database
            lintLoadOrderID = Nz(lobjLoadOrderDR("LoadOrderID"), 0)
            ' The server reports success as True; a False result shows a message and raises no
            ' exception.
            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).RemoveLoadOrderFromLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lintLoadOrderID, pobjUser.UserName) Then
                ''refresh the load data in this screen so Investigator and DataMatrix rows will be removed
                Me.LoadID = mobjLoad.LoadID
            Else
                MsgBox("Remove order failed for unknown reason. Load has been refreshed. Please check.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If
            Exit Sub
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen load type into the load row and keeps Charge invoice statuses in step with
    ''' it. The handler is skipped while the form is populating, so loading values does not count as
    ''' an edit.
    ''' </summary>
    Private Sub cboLoadType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoadType.SelectedIndexChanged
        Dim lintLoadTypeID As Integer
        Dim lobjInvoiceDR As DataRow
        Dim lblnChanged As Boolean
        Try
            If Not Populating Then

                With cboLoadType
                    'Set datarow value
                    If CType(.SelectedItem, basStringUtils.ComboItem).ID <> mobjLoad.LoadDataRow("LoadTypeID") Then
                        lintLoadTypeID = CType(.Items(.SelectedIndex), basStringUtils.ComboItem).ID
                        mobjLoad.LoadDataRow("LoadTypeID") = lintLoadTypeID
                    End If
                End With

                ''set open Charge Invoice statuses to "Quote" if this is a Route and Pay/Quote load
                lblnChanged = False
                ' For example, switching to Route and Pay/Quote turns an Open Charge invoice into
                ' Quote, and switching away turns it back to Open. Cost invoices and other
                ' statuses are left alone.
                For Each lobjInvoiceDR In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If lobjInvoiceDR("LoadInvoiceType") = "Charge" Then
                        ' The rule works both ways. On a Route and Pay/Quote load, open Charge invoices become
                        ' Quote. On any other load type, Charge invoices in Quote go back to Open,
                        ' even ones that were Quote before the type changed.
                        If Nz(mobjLoad.LoadDataRow("LoadTypeID"), 0) = BridaLin.clsTFEnums.LoadTypeID.RouteAndPayQuote And Nz(lobjInvoiceDR("InvoiceStatus")) = "Open" Then
                            lblnChanged = True
                            lobjInvoiceDR("InvoiceStatus") = "Quote"
                        ElseIf Nz(mobjLoad.LoadDataRow("LoadTypeID"), 0) <> BridaLin.clsTFEnums.LoadTypeID.RouteAndPayQuote And Nz(lobjInvoiceDR("InvoiceStatus")) = "Quote" Then
                            lblnChanged = True
                            lobjInvoiceDR("InvoiceStatus") = "Open"
                        End If
                    End If
                Next

                ' The screen is refreshed only when at least one status changed.
                If lblnChanged Then RefreshScreenFromLoadObject(True, True)
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            lobjInvoiceDR = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clears the edit flag on entry, so Leave acts only on typing done during this visit.
    ''' </summary>
    Private Sub txtDefaultAgentCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtDefaultAgentCode.Enter
        mbDefaultAgentContactCodeModified = False
    End Sub

    Private Sub txtDefaultAgentCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDefaultAgentCode.Leave
        Dim lintContactID As Integer
        Dim ldtContacts As DataTable
        Try
            'exit sub if the contact code hasn't been changed
            If Not mbDefaultAgentContactCodeModified Then Exit Sub

            ' A blank code clears the default agent by assigning contact ID 0, without a lookup.
            If Trim(txtDefaultAgentCode.Text) = "" Then
                lintContactID = 0
            Else
                ' The lookup is scoped to the user's search-context subscriber, and only the first
                ' matching contact is used.
                ldtContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtDefaultAgentCode.Text).Tables(0)
                If ldtContacts.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")
                lintContactID = CInt(ldtContacts.Rows(0)("ContactID"))
            End If
            ' mstrContactType is set before ContactID, because the same ContactID property is
            ' assigned by the stop agent box and this value tells the two callers apart.
            mstrContactType = "DefaultAgent"
            Me.ContactID = lintContactID
        Catch ex As System.Exception
            ' On a bad code, the box goes back to the load's stored code instead of keeping the
            ' invalid text.
            If Not (mobjLoad Is Nothing) Then
                txtDefaultAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
            End If
            ShowErrorMsg(ex, False)
        Finally
            ' Finally runs even after the early Exit Sub, so the flag reset, PickStop and UpdateUI
            ' happen on every leave.
            mbDefaultAgentContactCodeModified = False
            If Not ldtContacts Is Nothing Then ldtContacts.Dispose()
            Me.PickStop(True)
            UpdateUI()
        End Try
    End Sub

    Private Sub txtDefaultAgentCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDefaultAgentCode.TextChanged
        ' The Populating check keeps programmatic text loads from marking the code as typed.
        If Not Populating Then mbDefaultAgentContactCodeModified = True
    End Sub

    Private Sub txtStopAgentCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtStopAgentCode.Enter
        mbStopAgentContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Follows the same flow as the default agent box, but sets the contact type to StopAgent. On
    ''' an invalid code, the typed text is left in the box.
    ''' </summary>
    Private Sub txtStopAgentCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStopAgentCode.Leave
        Dim lintContactID As Integer
        Dim ldtContacts As DataTable

        Try

            'exit sub if the contact code hasn't been changed
            If Not mbStopAgentContactCodeModified Then Exit Sub

            ' A blank code clears the stop agent with contact ID 0, without a lookup.
            If Trim(txtStopAgentCode.Text) = "" Then
                lintContactID = 0
            Else
                ldtContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtStopAgentCode.Text).Tables(0)
                If ldtContacts.Rows.Count = 0 Then
                    Throw New Exception("Invalid contact code.")
                End If
                lintContactID = CInt(ldtContacts.Rows(0)("ContactID"))
            End If
            mstrContactType = "StopAgent"
            ContactID = lintContactID

        Catch exp As Exception
            ShowErrorMsg(exp, False)
        Finally
            mbStopAgentContactCodeModified = False

            ' Runs on every exit, including the early one, so PickStop and UpdateUI always follow
            ' a leave.
            If Not ldtContacts Is Nothing Then ldtContacts.Dispose()
            Me.PickStop(True)
            UpdateUI()
        End Try
    End Sub

    Private Sub txtStopAgentCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtStopAgentCode.TextChanged
        ' The flag is set only for typing by the user, never while the form is populating.
        If Not Populating Then mbStopAgentContactCodeModified = True
    End Sub
End Class
