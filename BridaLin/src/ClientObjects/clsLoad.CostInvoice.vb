Imports System.Data.SqlClient
Imports BridaLin.Interfaces


Namespace ClientObjects

    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable


#Region " Class Level Variable Declarations "


#End Region

        ''' <summary>
        ''' Adds a cost invoice to the in-memory load and returns its LoadInvoiceScreenID, not a
        ''' database ID. An empty strMethodOfPayment lets the method derive the method of payment
        ''' and bill-to from the load type, load orders and stops.
        ''' </summary>
        Public Function CreateCostInvoice(ByVal intBillToContactID As Integer, _
                                      ByVal intAgentContactServiceID As Integer, _
                                      ByVal intLoadStopScreenIDs As Integer(), _
                                      ByVal intPRODateInt As Integer, _
                                      ByVal strMethodOfPayment As String, _
                                      ByVal objDRCharges As DataRow(), _
                                      ByVal intBidID As Integer, _
                                      ByVal strCustomerInvoicePRONumber As String, _
                                      ByVal bSuppressBillToError As Boolean) As Integer


            Dim objDTChargeGLCodes As DataTable = Nothing
            Dim objDRCostLoadOrder As DataRow = Nothing
            ' It is True only when the caller passed an
            ' empty method of payment, and it allows the later steps to replace the method of
            ' payment.
            Dim bDeriveMOP As Boolean = False
            Dim objDRAgentContactService As DataRow
            Dim objIcontacts As IContacts
            Dim intLoadInvoiceScreenID As Integer
            Dim objDRCostInvoice As DataRow
            Dim objDRCostInvoiceStop As DataRow
            Dim intCounter As Integer
            Dim objDRCharge As DataRow
            Dim objDRBillToChargeGLCode As DataRow()
            Dim bFoundReferenceNumber As Boolean = False
            Dim intPurchaseBillToContactID As Integer = 0
            Dim intSellBillToContactID As Integer = 0
            Dim objAddedStopRows As New List(Of DataRow)

            Try
                '===============================================================================
                If strMethodOfPayment = "" Then
                    bDeriveMOP = True
                    ' Route-type loads default to PPD and all others to 3P. The same load type
                    ' test is repeated before the bill-to is taken from the load order.
                    If clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayBill Or clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayQuote Or clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteOnly Then
                        strMethodOfPayment = "PPD"
                    Else
                        strMethodOfPayment = "3P"
                    End If
                End If
                '===============================================================================


                objDRCostInvoice = CreateNewInvoiceRow("Cost")
                With objDRCostInvoice
                    ' The screen ID is taken before the row is added. It is the value returned,
                    ' and stops and charges are keyed on it.
                    intLoadInvoiceScreenID = .Item("LoadInvoiceScreenID")
                    .Item("LoadInvoiceID") = 0
                    .Item("PRONumber") = ""
                    .Item("PRODate") = clsDataFunctions.ConvertIntegerToDate(intPRODateInt)
                    .Item("PRODateInt") = intPRODateInt
                    .Item("ReferenceNumber") = strCustomerInvoicePRONumber
                    .Item("MasterBOLNumber") = ""
                    .Item("ReferenceBOLNumber") = ""
                    objIcontacts = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                    ' With a zero service ID, the agent and service fields keep whatever
                    ' CreateNewInvoiceRow gave them.
                    If intAgentContactServiceID <> 0 Then
                        Dim dsAgentContactService As DataSet = objIcontacts.GetContactService(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intAgentContactServiceID)
                        ' A non-zero service ID that matches no row stops the whole invoice before
                        ' anything is added.
                        If dsAgentContactService.Tables(0).Rows.Count = 0 Then
                            Throw New Exception("Specified carrier service not found in database.")
                        End If
                        objDRAgentContactService = dsAgentContactService.Tables(0).Rows(0)
                        .Item("AgentContactID") = clsStringFunctions.Nz(objDRAgentContactService("ContactID"), 0)
                        .Item("ParentAgentContactID") = clsStringFunctions.Nz(objDRAgentContactService("ParentContactID"), 0)
                        .Item("AgentContactName") = clsStringFunctions.Nz(objDRAgentContactService("ContactName"))
                        .Item("AgentContactCode") = clsStringFunctions.Nz(objDRAgentContactService("ContactCode"))
                        .Item("AgentContactServiceID") = clsStringFunctions.Nz(objDRAgentContactService("ContactServiceID"), 0)
                        .Item("ServiceModeID") = clsStringFunctions.Nz(objDRAgentContactService("ServiceModeID"), 0)
                        .Item("ServiceDescription") = clsStringFunctions.Nz(objDRAgentContactService("ServiceDescription"))
                    End If
                    'Set default values for cost invoice
                    .Item("MethodOfPayment") = strMethodOfPayment
                    .Item("InvoiceStatus") = "Open"
                    .Item("DirectOrIndirect") = "Direct"
                    .Item("BidID") = intBidID

                End With
                ' The invoice row is added to LoadInvoices before stops, bill-to and charges are
                ' set. SetLoadInvoiceBillTo receives only its screen ID.
                mobjDSLoad.Tables("LoadInvoices").Rows.Add(objDRCostInvoice)

                '=========================================================================================================
                'Add the stops to the LoadInvoiceStops table
                '=========================================================================================================

                For intCounter = 0 To intLoadStopScreenIDs.Length - 1
                    ' An empty stop array adds no stop rows and leaves the reference fields at
                    ' their defaults.
                    objDRCostInvoiceStop = CreateInvoiceStopRow(intLoadInvoiceScreenID, intLoadStopScreenIDs(intCounter))
                    mobjDSLoad.Tables("LoadInvoiceStops").Rows.Add(objDRCostInvoiceStop)
                    objAddedStopRows.Add(objDRCostInvoiceStop)
                    objDRCostInvoiceStop = Nothing

                    'If this is the first stop, then also set the Reference BOL Number to the first 
                    'orders reference BOL Number.
                    If intCounter = 0 Or objDRCostInvoice("ReferenceBOLNumber") = "" Then
                        ' Every passed stop screen ID must exist in LoadStops. Rows.Find returns
                        ' Nothing for a missing key, and GetChildRows would then fail.
                        objDRCostInvoiceStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenIDs(intCounter))
                        ' objDRBillToChargeGLCode holds the stop's order rows here and GL code
                        ' matches later. objDRCostInvoiceStop is also reused as the loop variable.
                        objDRBillToChargeGLCode = objDRCostInvoiceStop.GetChildRows("LoadStopsToLoadStopOrders")
                        ' The flag is reset for each stop, so each scanned stop lets its first
                        ' order with a non-blank ReferenceNumber overwrite the invoice
                        ' ReferenceNumber. That includes the strCustomerInvoicePRONumber set
                        ' above.
                        bFoundReferenceNumber = False
                        For Each objDRCostInvoiceStop In objDRBillToChargeGLCode
                            ' The last order visited is kept in objDRCostLoadOrder and used below
                            ' for the bill-to and COD copy. That is the last order of the last
                            ' stop that entered this block, not necessarily the first order.
                            objDRCostLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(objDRCostInvoiceStop("LoadOrderScreenID"))
                            If intCounter = 0 Then
                                ' Only orders on the first stop set this. When that stop has
                                ' several orders, the last one wins.
                                objDRCostInvoice("ImportExportDomestic") = objDRCostLoadOrder("ImportExportDomestic")
                            End If
                            ' The first non-blank order number found becomes the reference BOL
                            ' number. Later ones are ignored.
                            If objDRCostLoadOrder("OrderNumber").ToString.Trim <> "" AndAlso objDRCostInvoice("ReferenceBOLNumber") = "" Then
                                objDRCostInvoice("ReferenceBOLNumber") = objDRCostLoadOrder("OrderNumber")
                            End If
                            If Not bFoundReferenceNumber AndAlso objDRCostLoadOrder("ReferenceNumber").ToString.Trim <> "" Then
                                ' intBillToContactID here is still the caller's value, before any
                                ' defaulting below. For this pairing the two order values are
                                ' swapped into the invoice reference fields.
                                If mobjUserInfo.CompanyID = 22 And intBillToContactID = 37724 Then
                                    objDRCostInvoice("ReferenceBOLNumber") = objDRCostLoadOrder("ReferenceNumber").ToString
                                    objDRCostInvoice("ReferenceNumber") = objDRCostLoadOrder("OrderNumber").ToString
                                Else
                                    objDRCostInvoice("ReferenceNumber") = objDRCostLoadOrder("ReferenceNumber").ToString
                                End If

                                bFoundReferenceNumber = True
                            End If
                        Next
                    End If
                Next

                '============================================================
                'Set bill to to be first carrier for freight bill
                'and to set original method of payment based on
                'first carrier.  We do this in cases where we were not
                'given a specific bill to carrier for the invoice
                'but instead assume the method of payment was be used with
                'the first carrier.
                '============================================================

                If bDeriveMOP And intBillToContactID = 0 Then
                    If clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayBill Or clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayQuote Or clsStringFunctions.Nz(Me.LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteOnly Then
                        ' objDRCostLoadOrder is Nothing when no stops were passed or the stops
                        ' have no orders. The load order then never supplies the bill-to or method
                        ' of payment.
                        If Not objDRCostLoadOrder Is Nothing Then
                            If clsStringFunctions.Nz(objDRCostLoadOrder("BillToContactID"), 0) <> 0 Then
                                strMethodOfPayment = objDRCostLoadOrder("MethodOfPayment").ToString
                                intBillToContactID = objDRCostLoadOrder("BillToContactID")
                                objDRCostInvoice("MethodOfPayment") = strMethodOfPayment
                            End If
                        End If
                    End If
                End If

                'Handle the case where we are given a bill-to ID which does not match the
                'method of payment specified in the LoadOrder.
                If bDeriveMOP Then
                    ' The first pickup stop with a non-zero contact gives the purchase side. The
                    ' last non-pickup stop with a non-zero contact gives the sell side.
                    For intCounter = 0 To intLoadStopScreenIDs.Count - 1 'This loop simply scans the stop list and does not update anything
                        objDRCostInvoiceStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenIDs(intCounter))
                        If objDRCostInvoiceStop("PickupOrDropoff") = "P" Then
                            If intPurchaseBillToContactID = 0 Then
                                intPurchaseBillToContactID = clsStringFunctions.Nz(objDRCostInvoiceStop("StopContactID"), 0)
                            End If
                        ElseIf clsStringFunctions.Nz(objDRCostInvoiceStop("StopContactID"), 0) <> 0 Then
                            intSellBillToContactID = clsStringFunctions.Nz(objDRCostInvoiceStop("StopContactID"), 0)
                        End If
                    Next
                    ' PPD with only a delivery-side contact becomes COL. COL with only a
                    ' pickup-side contact becomes PPD. 3P is never changed here.
                    If strMethodOfPayment = "PPD" And intPurchaseBillToContactID = 0 And intSellBillToContactID <> 0 Then
                        strMethodOfPayment = "COL"
                        objDRCostInvoice("MethodOfPayment") = strMethodOfPayment
                    End If
                    If strMethodOfPayment = "COL" And intPurchaseBillToContactID <> 0 And intSellBillToContactID = 0 Then
                        strMethodOfPayment = "PPD"
                        objDRCostInvoice("MethodOfPayment") = strMethodOfPayment
                    End If

                End If
                'If bill-to contact ID is nill, default the Purchse of Transportation
                'bill-to to user's default bill-to.  
                If intBillToContactID = 0 Then
                    '====================================================================================================
                    'This acounts for lack of bill-to contact ID in NON-MOP oriented freight bill dialog. (Call Single Rate)
                    If strMethodOfPayment = "3P" Then
                        ' Only a 3P invoice falls back to the user's default bill-to. Other
                        ' methods pass zero on.
                        intBillToContactID = mobjUserInfo.DefaultBillToContactID
                        ' With suppression on, this continues with a zero bill-to. Charges then
                        ' get no default GL codes.
                        If intBillToContactID = 0 And bSuppressBillToError = False Then
                            RemoveUnfinishedCostInvoice(objDRCostInvoice, objAddedStopRows)
                            Throw New Exception("You have not specified a default 'Bill To' contact for your user account." + ControlChars.CrLf +
                                                "This setting is used to set the default bill-to information for carrier freight bills you enter." + ControlChars.CrLf +
                                                "Please go to File > Options and configure this setting.  You may need to set up a new contact" + ControlChars.CrLf +
                                                "record which represents your subscriber's bill-to entity." + ControlChars.CrLf +
                                                "Please contact a FenvaLix customer service representative if you need assistance.")
                        End If
                    End If
                    SetLoadInvoiceBillTo(objDRCostInvoice("LoadInvoiceScreenID"), intBillToContactID, False)

                Else
                    ' The third argument carries bDeriveMOP only when a bill-to contact is known.
                    ' The defaulted path always passes False.
                    SetLoadInvoiceBillTo(objDRCostInvoice("LoadInvoiceScreenID"), intBillToContactID, bDeriveMOP)
                End If

                'Check if we were able to successfully determine the bill to.   
                If bSuppressBillToError = False AndAlso clsStringFunctions.Nz(objDRCostInvoice("BillToContactID"), 0) = 0 Then
                    RemoveUnfinishedCostInvoice(objDRCostInvoice, objAddedStopRows)
                    Throw New Exception("Could not determine bill to party for new freight bill.")
                End If
                '----------------------------------------
                '--2004-02-22 This if condition was added to set the default Bill To
                '-- and remit information for the COST based invoice
                '-- from the selected Sell Invoice when the sell invoice is a
                '-- RouteOnly, RouteAndPayBill, or RouteAndPayQuote.  There was either
                '-- a bug or a change in engineering at some point where the bill-to
                '-- (an invoice-level default inititalized when the SELL invoice is created)
                '-- is no longer stored at the sell invoice level but instead is stored
                '-- at the sell invoice's load order level.
                If Not objDRCostLoadOrder Is Nothing Then
                    If clsStringFunctions.Nz(objDRCostLoadOrder("BillToContactID"), 0) <> 0 Then
                        'If user used single charge entry to enter a purchase, with the same bill-to
                        'as the sell invoice, we want the bill-to info to come from the SELL invoice
                        'so the bill-to info matches EXACTLY what is on the sell invoice.
                        If CInt(objDRCostInvoice("BillToContactID")) = CInt(objDRCostLoadOrder("BillToContactID")) AndAlso _
                            objDRCostInvoice("MethodOfPayment").ToString = objDRCostLoadOrder("MethodOfPayment").ToString Then
                            objDRCostInvoice("BillToName") = objDRCostLoadOrder("BillToName")
                            objDRCostInvoice("BillToStreet") = objDRCostLoadOrder("BillToStreet")
                            objDRCostInvoice("BillToCity") = objDRCostLoadOrder("BillToCity")
                            objDRCostInvoice("BillToState") = objDRCostLoadOrder("BillToState")
                            objDRCostInvoice("BillToZip") = objDRCostLoadOrder("BillToZip")
                            objDRCostInvoice("BillToCountry") = objDRCostLoadOrder("BillToCountry")
                            objDRCostInvoice("BillToAttention") = objDRCostLoadOrder("BillToAttention")
                            objDRCostInvoice("BillToPhone") = objDRCostLoadOrder("BillToPhone")
                            objDRCostInvoice("BillToFax") = objDRCostLoadOrder("BillToFax")
                            objDRCostInvoice("BillToEmail") = objDRCostLoadOrder("BillToEmail")
                        End If
                    End If
                    ' COD details are copied whenever a load order was found, whether or not the
                    ' bill-to matched.
                    objDRCostInvoice("CODAmount") = objDRCostLoadOrder("CODAmount")
                    objDRCostInvoice("CODRemitToName") = objDRCostLoadOrder("CODRemitToName")
                    objDRCostInvoice("CODRemitToStreet") = objDRCostLoadOrder("CODRemitToStreet")
                    objDRCostInvoice("CODRemitToState") = objDRCostLoadOrder("CODRemitToState")
                    objDRCostInvoice("CODRemitToZip") = objDRCostLoadOrder("CODRemitToZip")
                    objDRCostInvoice("CODRemitToCountry") = objDRCostLoadOrder("CODRemitToCountry")
                    objDRCostInvoice("CODRemitToCity") = objDRCostLoadOrder("CODRemitToCity")
                    objDRCostInvoice("CODPaymentType") = objDRCostLoadOrder("CODPaymentType")
                    objDRCostInvoice("CODPaidBy") = objDRCostLoadOrder("CODPaidBy")
                End If
                If objDRCharges Is Nothing = False Then

                    ' With no bill-to, objDTChargeGLCodes stays Nothing and no charge gets a
                    ' default GL code.
                    If clsStringFunctions.Nz(objDRCostInvoice("BillToContactID"), 0) = 0 Then
                        'Sanity Check...if there would be no bill-to, we cannot get default GL Codes or charge descriptions
                        If Not objDTChargeGLCodes Is Nothing Then
                            objDTChargeGLCodes.Dispose()
                        End If
                    Else
                        'Get charge GL Codes for bill to
                        objDTChargeGLCodes = objIcontacts.GetContactChargeGLCodes(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, 0, CInt(objDRCostInvoice("BillToContactID"))).Tables(0)
                    End If

                    For Each objDRCharge In objDRCharges
                        'Exclude the deleted rows to avoid error
                        If objDRCharge.RowState <> DataRowState.Deleted Then

                            ' objDRCostInvoiceStop is reused here for the new charge row.
                            ' LoadInvoiceID is 0 for this unsaved invoice.
                            objDRCostInvoiceStop = CreateInvoiceChargeRow(objDRCostInvoice("LoadInvoiceScreenID"), objDRCostInvoice("LoadInvoiceID"))
                            With objDRCostInvoiceStop
                                .Item("ChargeID") = objDRCharge.Item("ChargeID")
                                .Item("ChargeCode") = objDRCharge.Item("ChargeCode")
                                .Item("ChargeDescription") = objDRCharge.Item("ChargeDescription")
                                .Item("ChargeType") = objDRCharge.Item("ChargeType")
                                .Item("ChargeUnits") = objDRCharge.Item("ChargeUnits")
                                .Item("ChargeUnitQuantity") = objDRCharge.Item("ChargeUnitQuantity")
                                .Item("UnitCharge") = objDRCharge.Item("UnitCharge")
                                .Item("ChargeAmount") = objDRCharge.Item("ChargeAmount")
                                'Set GL code, if any.  Be sure it's for the specified bill to contact.
                                'If a GL Code was specified, it then overrides the default (in case the default is a bad choice)
                                If Not objDTChargeGLCodes Is Nothing AndAlso clsStringFunctions.Nz(objDRCharge("ChargeID"), 0) <> 0 Then
                                    objDRBillToChargeGLCode = objDTChargeGLCodes.Select("ChargeID=" + objDRCharge.Item("ChargeID").ToString)
                                    ' The default GL code is set only on exactly one match. Zero
                                    ' or duplicate rows for the ChargeID leave the charge row's GL
                                    ' code as CreateInvoiceChargeRow made it.
                                    If objDRBillToChargeGLCode.Length = 1 Then
                                        .Item("GLCodeID") = objDRBillToChargeGLCode(0)("CostGLCodeID")
                                        .Item("GLCode") = objDRBillToChargeGLCode(0)("CostGLCode")
                                    End If
                                End If
                            End With
                            mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(objDRCostInvoiceStop)
                        End If

                    Next
                End If
                ' Totals are synced once, after every invoice, stop and charge row has been added.
                SyncLoadTotals(False)
                Return intLoadInvoiceScreenID


            Catch ex As Exception
                ' Throw ex restarts the stack trace at this method.
                Throw ex
            Finally
                objDRAgentContactService = Nothing
                objIcontacts = Nothing
                ' objDRCharges is passed ByVal, so clearing it does not touch the caller's
                ' reference.
                objDRCharges = Nothing
                objDRCostInvoiceStop = Nothing
                objDRBillToChargeGLCode = Nothing
                ' The GL code table is disposed on both success and failure.
                If Not objDTChargeGLCodes Is Nothing Then
                    objDTChargeGLCodes.Dispose()
                End If
            End Try
        End Function

        Private Sub RemoveUnfinishedCostInvoice(ByVal objDRInvoice As DataRow, ByVal objDRStops As List(Of DataRow))
            For Each objDRStop As DataRow In objDRStops
                If objDRStop.RowState <> DataRowState.Detached Then
                    mobjDSLoad.Tables("LoadInvoiceStops").Rows.Remove(objDRStop)
                End If
            Next
            If objDRInvoice.RowState <> DataRowState.Detached Then
                mobjDSLoad.Tables("LoadInvoices").Rows.Remove(objDRInvoice)
            End If
        End Sub

    End Class
End Namespace
