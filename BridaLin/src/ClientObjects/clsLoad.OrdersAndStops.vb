' Manages the orders and stops of a load inside the in-memory DataSet mobjDSLoad, and the links
' between them. It assigns carrier contacts to stops, builds link rows between orders, stops, PROs
' and charges, and adds or removes orders. Rows are looked up by screen ID through Rows.Find, so
' each table used that way needs a primary key on its screen ID column. The Create methods return
' detached rows from NewRow, and the caller must add them. AddOrderToStop chains
' CreateNewStopOrderRow into AddLoadStopOrder, which adds the stop-order and item rows, fills
' empty stop dates from the order and then resyncs load totals.
Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

        ''' <summary>
        ''' Returns True when the carrier is assigned, cleared or already set. Returns False only
        ''' when the insurance check fails with warning text in strWarnings, so the caller can show
        ''' it and retry with bOverrideInsuranceWarning set. Missing rights, a missing stop, a
        ''' read-only stop or a conflicting PRO throw instead.
        ''' </summary>
        Public Function SetStopAgentContactID(ByVal intLoadStopScreenID As Integer, ByVal intAgentContactID As Integer, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
            Dim objCarrierDataTable As DataTable = Nothing
            Dim objDRStop, objDRPro As DataRow
            Dim strRowReadOnlyStatus As String
            Dim objDRPROOrder As DataRow
            Dim objDRProStopLink As DataRow

            Try
                If Me.CanAssignCarrier = False Then Throw New Exception("You do not have proper rights to assign the carrier to this load.")

                objDRStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                If objDRStop Is Nothing Then Throw New Exception("Could not find stop in underlying data set.")

                ' The early exit comes before the read-only and PRO checks, so a repeated
                ' assignment succeeds even on a locked stop. A null AgentContactID counts as 0, so
                ' clearing an already-empty stop also returns here.
                If Nz(objDRStop.Item("AgentContactID"), 0) = intAgentContactID Then Return True

                ' A non-empty status string is a user-facing reason the stop cannot be edited, and
                ' it is raised as the error.
                strRowReadOnlyStatus = GetRowReadOnlyStatus(mobjDSLoad, intLoadStopScreenID, "LoadStop", mobjUserInfo)
                If strRowReadOnlyStatus <> "" Then Throw New Exception(strRowReadOnlyStatus)

                ' Each LoadInvoiceStops row links a PRO to a stop. Deleted links are skipped
                ' because reading fields of a deleted DataRow throws. A linked PRO blocks the
                ' change only when it has its own nonzero carrier that differs from the new one.
                ' For example, a PRO with carrier 5 blocks both a change to 8 and clearing to 0.
                For Each objDRProStopLink In mobjDSLoad.Tables("LoadInvoiceStops").Rows
                    If objDRProStopLink.RowState = DataRowState.Deleted Then Continue For
                    If objDRProStopLink("LoadStopScreenID") = intLoadStopScreenID Then
                        objDRPro = mobjDSLoad.Tables("LoadInvoices").Rows.Find(CInt(objDRProStopLink("LoadInvoiceScreenID")))
                        If Nz(objDRPro("AgentContactID"), 0) <> 0 And Nz(objDRPro("AgentContactID"), 0) <> intAgentContactID Then
                            Throw New Exception("This stop has already been added to one or more assigned carrier PROs." & vbCrLf & "To change the carrier, you must first remove it from the PRO.")
                        End If
                    End If
                Next

                ' Zero means unassign: the contact fields are blanked, the insurance check is
                ' skipped and the load's default carrier is left as it is.
                If intAgentContactID = 0 Then
                    objDRStop.Item("AgentContactID") = 0
                    objDRStop.Item("AgentContactCode") = ""
                    objDRStop.Item("AgentContactName") = ""
                    objDRStop.Item("AgentContactPersonName") = ""
                    objDRStop.Item("AgentContactPersonPhone") = ""
                    objDRStop.Item("AgentContactPersonFax") = ""
                    objDRStop.Item("AgentContactPersonEmail") = ""
                    Return True
                End If

                ' The contacts service is resolved through the object activator, and the first
                ' table of its result holds the carrier row used below.
                If objCarrierDataTable Is Nothing Then objCarrierDataTable = CType(Me.mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(mRequestSettings, mobjUserInfo.CompanyID, Me.mintSubscriberID, intAgentContactID, False).Tables(0)
                If objCarrierDataTable.Rows.Count = 0 Then Throw New Exception("Carrier not found in database.")
                ' The check runs only when the caller has not overridden it. A failure with no
                ' warning text is an error the user cannot override. A failure with warnings
                ' returns False before any stop field is written.
                If bOverrideInsuranceWarning = False AndAlso CheckCarrierInsurance(objCarrierDataTable.Rows(0), strWarnings) = False Then
                    If strWarnings = "" Then
                        Throw New Exception("Carrier insurance check failed for an unknown reason.")
                    Else
                        Return False
                    End If
                End If
                objDRStop.Item("AgentContactID") = intAgentContactID
                objDRStop.Item("AgentContactCode") = Nz(objCarrierDataTable.Rows(0).Item("ContactCode"))
                objDRStop.Item("AgentContactName") = Nz(objCarrierDataTable.Rows(0).Item("ContactName"))
                objDRStop.Item("AgentContactPersonName") = Nz(objCarrierDataTable.Rows(0).Item("ContactPersonName"))
                ' A blank or whitespace-only contact person phone falls back to the company phone.
                ' Fax follows the same rule below.
                If Trim(Nz(objCarrierDataTable.Rows(0).Item("ContactPersonPhone"))) = "" Then
                    objDRStop.Item("AgentContactPersonPhone") = Nz(objCarrierDataTable.Rows(0).Item("ContactPhone"))
                Else
                    objDRStop.Item("AgentContactPersonPhone") = Nz(objCarrierDataTable.Rows(0).Item("ContactPersonPhone"))
                End If
                If Trim(Nz(objCarrierDataTable.Rows(0).Item("ContactPersonFax"))) = "" Then
                    objDRStop.Item("AgentContactPersonFax") = Nz(objCarrierDataTable.Rows(0).Item("ContactFax"))
                Else
                    objDRStop.Item("AgentContactPersonFax") = Nz(objCarrierDataTable.Rows(0).Item("ContactPersonFax"))
                End If
                objDRStop.Item("AgentContactPersonEmail") = Nz(objCarrierDataTable.Rows(0).Item("ContactPersonEmail"))
                ' The first carrier assigned to any stop becomes the load default, but only while
                ' DefaultAgentContactID is null or 0. Later assignments never replace it.
                With Me.LoadDataRow
                    If Nz(.Item("DefaultAgentContactID"), 0) = 0 Then
                        .Item("DefaultAgentContactID") = intAgentContactID
                        .Item("DefaultAgentContactCode") = Nz(objCarrierDataTable.Rows(0).Item("ContactCode"))
                        .Item("DefaultAgentContactName") = Nz(objCarrierDataTable.Rows(0).Item("ContactName"))
                    End If
                End With

                Return True

            Catch ex As Exception
                Throw ex
            Finally
                ' The Finally block runs on every exit, including the early Return True and Return
                ' False paths, so the fetched table is always disposed.
                If Not objCarrierDataTable Is Nothing Then objCarrierDataTable.Dispose()
                objDRStop = Nothing
                objDRProStopLink = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds a detached charge row for a PRO. GLCodeID is chosen from the user's load-type
        ''' preferences, keyed "K" plus LoadTypeID. For example, load type 3 on a "Cost" PRO reads
        ''' the "K3" preference's DefaultCostInvoiceGLCodeID, and any other invoice type reads
        ''' DefaultChargeInvoiceGLCodeID.
        ''' </summary>
        Public Function CreateInvoiceChargeRow(intLoadInvoiceScreenID As Int32, intLoadInvoiceID As Int32) As DataRow
            Try
                Dim objDR As DataRow = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow()

                objDR.Item("LoadID") = Me.LoadDataRow.Item("LoadID")
                objDR.Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                objDR.Item("LoadInvoiceID") = intLoadInvoiceID
                objDR.Item("LoadInvoiceChargeID") = 0
                ' A missing PRO, a missing preference key or a failed cast is swallowed here. The
                ' row is still returned, with GLCodeID left at its column default.
                Try
                    If Nz(Me.mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)("LoadInvoiceType")) = "Cost" Then
                        objDR.Item("GLCodeID") = DirectCast(Me.mobjUserInfo.LoadTypePreferences("K" & Nz(Me.LoadDataRow.Item("LoadTypeID"), 0)), clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID
                    Else
                        objDR.Item("GLCodeID") = DirectCast(Me.mobjUserInfo.LoadTypePreferences("K" & Nz(Me.LoadDataRow.Item("LoadTypeID"), 0)), clsUserLoadTypePreference).DefaultChargeInvoiceGLCodeID
                    End If
                Catch
                End Try

                Return objDR

            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Resolves the order by screen ID and delegates to the row overload, which does the
        ''' deletion.
        ''' </summary>
        Public Function RemoveOrderFromLoad(intLoadOrderScreenID As Integer) As Boolean
            Try
                Dim objDROrder As DataRow = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                Return RemoveOrderFromLoad(objDROrder)
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' DataRow.Delete removes a row added since the last AcceptChanges outright, and otherwise
        ''' marks it Deleted until changes are accepted. The method returns True whenever no
        ''' exception is raised.
        ''' </summary>
        Public Function RemoveOrderFromLoad(ByRef objDROrder As DataRow) As Boolean
            Try
                objDROrder.Delete()
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Adds a caller-built row, such as one from CreateNewOrderRow. Rows.Add throws if the row
        ''' already belongs to a table or its screen ID duplicates an existing key.
        ''' </summary>
        Public Function AddOrderToLoad(ByRef objDROrder As DataRow) As Boolean
            mobjDSLoad.Tables("LoadOrders").Rows.Add(objDROrder)
            Return True
        End Function

        ''' <summary>
        ''' Links an order to a stop. When colItems is not supplied, it is built here from the
        ''' order's items that still need this kind of stop. Because colItems is passed ByRef, the
        ''' caller receives the generated collection. The order and stop must already exist in the
        ''' DataSet.
        ''' </summary>
        Public Function AddLoadStopOrder(ByRef objDRLoadStopOrder As DataRow, Optional ByRef colItems As Collection = Nothing) As Boolean
            Dim objDRStop As DataRow
            Dim objDROrder As DataRow = Nothing
            Dim objDRItem As DataRow
            Dim objDRStopOrderItem As DataRow
            Dim lngLoadStopOrderScreenID, lngLoadStopOrderID As Integer
            Dim intLoadStopScreenID As Integer
            Dim intLoadStopID As Integer
            Dim lngLoadOrderScreenID, lngLoadOrderID As Integer
            Dim strLoadStopPickupOrDropoff As String
            Dim intNewItemSequence As Integer
            Dim bValidItem As Boolean

            Try
                lngLoadStopOrderScreenID = objDRLoadStopOrder.Item("LoadStopOrderScreenID")
                lngLoadStopOrderID = objDRLoadStopOrder.Item("LoadStopOrderID")
                intLoadStopScreenID = objDRLoadStopOrder.Item("LoadStopScreenID")
                intLoadStopID = objDRLoadStopOrder.Item("LoadStopID")
                lngLoadOrderScreenID = objDRLoadStopOrder.Item("LoadOrderScreenID")
                lngLoadOrderID = objDRLoadStopOrder.Item("LoadOrderID")

                objDROrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(lngLoadOrderScreenID)
                If objDROrder Is Nothing Then Throw New Exception("Could not find order in underlying data table.")

                objDRStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                If objDRStop Is Nothing Then Throw New Exception("Could not find stop in underlying data table.")
                strLoadStopPickupOrDropoff = objDRStop.Item("PickupOrDropoff")
                intNewItemSequence = objDRStop.Item("StopSequence")

                If colItems Is Nothing Then
                    colItems = New Collection()
                    ' Deleted item rows are skipped, since their fields cannot be read.
                    For Each objDRItem In objDROrder.GetChildRows("LoadOrdersToLoadOrderItems")
                        If objDRItem.RowState = DataRowState.Deleted Then Continue For
                        bValidItem = False
                        Dim intOrderItemFirstPickupScreenID As Integer
                        intOrderItemFirstPickupScreenID = Nz(objDRItem.Item("FirstPickupLoadStopScreenID"), 0)
                        Dim intOrderItemLastDropoffScreenID As Integer
                        intOrderItemLastDropoffScreenID = Nz(objDRItem.Item("LastDropoffLoadStopScreenID"), 0)

                        ' Counts are stored as display strings and converted before comparing. A
                        ' pickup takes an item that has nothing currently on board, where picked
                        ' up is at most dropped off: 1 picked and 1 dropped qualifies, 2 picked
                        ' and 1 dropped does not. A dropoff takes an item with more picked up than
                        ' dropped, such as 1 and 0. A stop type other than "P" or "D" selects no
                        ' items.
                        If strLoadStopPickupOrDropoff = "P" Then
                            If ConvertDisplayCountToInteger(Nz(objDRItem.Item("PickupCount"))) <= ConvertDisplayCountToInteger(Nz(objDRItem.Item("DropoffCount"))) Then
                                bValidItem = True
                            End If
                        ElseIf strLoadStopPickupOrDropoff = "D" Then
                            If ConvertDisplayCountToInteger(Nz(objDRItem.Item("DropoffCount"))) < ConvertDisplayCountToInteger(Nz(objDRItem.Item("PickupCount"))) Then
                                bValidItem = True
                            End If
                        End If
                        ' New item rows carry both the saved stop-order ID and its screen ID, so
                        ' they link correctly before the load is saved.
                        If bValidItem Then
                            objDRStopOrderItem = mobjDSLoad.Tables("LoadStopOrderItems").NewRow
                            objDRStopOrderItem.Item("LoadStopOrderID") = lngLoadStopOrderID
                            objDRStopOrderItem.Item("LoadStopOrderScreenID") = lngLoadStopOrderScreenID
                            objDRStopOrderItem.Item("LoadOrderItemID") = objDRItem.Item("LoadOrderItemID")
                            objDRStopOrderItem.Item("LoadOrderItemScreenID") = objDRItem.Item("LoadOrderItemScreenID")
                            colItems.Add(objDRStopOrderItem)
                        End If
                    Next
                End If
                ' An order with no items may be added with no item rows. An order that has items,
                ' none of which qualify for this stop, is rejected with guidance that depends on
                ' the stop type.
                If objDROrder.GetChildRows("LoadOrdersToLoadOrderItems").Length > 0 AndAlso colItems.Count = 0 Then
                    If strLoadStopPickupOrDropoff = "P" Then
                        Throw New Exception("There are no items on this order to be picked up. Please check the following:" & vbCrLf & "1. Make sure the order has at least one item." & vbCrLf & "2. Make sure you do not need to add an additional dropoff before this pickup.")
                    Else
                        Throw New Exception("There are no items on this order to be dropped off. Please check the following:" & vbCrLf & "1. Make sure the order has at least one item." & vbCrLf & "2. Check to see if one or more items have been dropped on the wrong stop." & vbCrLf & "3. Make sure you do not need to add an additional pickup before this dropoff.")
                    End If
                End If

                ' The stop-order row is added before its item rows, which reference it through
                ' LoadStopOrderScreenID. Rows in a caller-supplied colItems that are already
                ' deleted are not added.
                Me.mobjDSLoad.Tables("LoadStopOrders").Rows.Add(objDRLoadStopOrder)
                For Each objDRStopOrderItem In colItems
                    If objDRStopOrderItem.RowState <> DataRowState.Deleted Then Me.mobjDSLoad.Tables("LoadStopOrderItems").Rows.Add(objDRStopOrderItem)
                Next

                objDRStop = Me.mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                If objDRStop Is Nothing Then Throw New Exception("Unable to find stop row in data table.")
                ' An unset begin date (null or 0) is filled from the order's requested pickup or
                ' dropoff window, whichever matches the stop type, together with the begin and end
                ' times.
                If Nz(objDRStop.Item("PickupOrDropoffDateTimeBeginInt"), 0) = 0 Then
                    If Nz(objDRStop.Item("PickupOrDropoff")) = "P" Then
                        objDRStop.Item("PickupOrDropoffDateTimeBeginInt") = objDROrder.Item("PickupRequestedDateTimeBeginInt")
                        objDRStop.Item("PickupOrDropoffDateTimeBeginTime") = objDROrder.Item("PickupRequestedDateTimeBeginTime")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("PickupRequestedDateTimeEndTime")
                    Else
                        objDRStop.Item("PickupOrDropoffDateTimeBeginInt") = objDROrder.Item("DropoffRequestedDateTimeBeginInt")
                        objDRStop.Item("PickupOrDropoffDateTimeBeginTime") = objDROrder.Item("DropoffRequestedDateTimeBeginTime")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("DropoffRequestedDateTimeEndTime")
                    End If
                End If

                ' The end date is checked separately, so a stop with a begin date but no end date
                ' gets only its end filled from the order.
                If Nz(objDRStop.Item("PickupOrDropoffDateTimeEndInt"), 0) = 0 Then
                    If Nz(objDRStop.Item("PickupOrDropoff")) = "P" Then
                        objDRStop.Item("PickupOrDropoffDateTimeEndInt") = objDROrder.Item("PickupRequestedDateTimeEndInt")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("PickupRequestedDateTimeEndTime")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("PickupRequestedDateTimeEndTime")
                    Else
                        objDRStop.Item("PickupOrDropoffDateTimeEndInt") = objDROrder.Item("DropoffRequestedDateTimeEndInt")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("DropoffRequestedDateTimeEndTime")
                        objDRStop.Item("PickupOrDropoffDateTimeEndTime") = objDROrder.Item("DropoffRequestedDateTimeEndTime")
                    End If
                End If

                ' Runs only after all rows are in place, passing the audit-table flag held by this
                ' object.
                Call SyncLoadTotals(Me.mbIncludeAuditTables)

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                objDRStop = Nothing
                objDROrder = Nothing
            End Try
        End Function

        ''' <summary>
        ''' The stop-order row is created first, so a missing stop or order throws before any
        ''' equipment check. Without an override, a stop with no equipment type adopts the order's
        ''' type: stop 0 and order 7 sets the stop to 7. Stop 4 and order 7 returns False with a
        ''' warning in strWarnings and adds nothing. With the override set, the stop's equipment
        ''' type is never changed.
        ''' </summary>
        Public Function AddOrderToStop(ByRef objDRStop As DataRow, ByRef objDROrder As DataRow, bOverrideEquipmentTypeWarning As Boolean, ByRef strWarnings As String) As Boolean
            Dim objDRNewLoadStopOrder As DataRow
            Dim lngLoadStopScreenID, lngLoadOrderScreenID As Integer
            Dim intOrderEquipmentTypeID, intStopEquipmentTypeID As Integer

            Try
                lngLoadStopScreenID = objDRStop.Item("LoadStopScreenID")
                lngLoadOrderScreenID = objDROrder.Item("LoadOrderScreenID")

                objDRNewLoadStopOrder = CreateNewStopOrderRow(lngLoadStopScreenID, lngLoadOrderScreenID)

                If bOverrideEquipmentTypeWarning = False Then
                    intOrderEquipmentTypeID = 0
                    intStopEquipmentTypeID = 0
                    intStopEquipmentTypeID = Nz(objDRStop.Item("EquipmentTypeID"), 0)
                    intOrderEquipmentTypeID = Nz(objDROrder.Item("EquipmentTypeID"), 0)
                    If intStopEquipmentTypeID = 0 Then
                        objDRStop.Item("EquipmentTypeID") = intOrderEquipmentTypeID
                    Else
                        If intOrderEquipmentTypeID <> intStopEquipmentTypeID Then
                            strWarnings = "Warning! You are attempting to add an order with an" & vbCrLf & "equipment type that does not match this stop. Continue?"
                            Return False
                        End If
                    End If
                End If

                ' colItems is omitted, so AddLoadStopOrder derives the items itself. It either
                ' returns True or throws, so its result is not checked.
                AddLoadStopOrder(objDRNewLoadStopOrder)

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                objDRNewLoadStopOrder = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns a detached stop-order row. LoadStopID and LoadOrderID become 0 for stops or
        ''' orders that are not yet saved, leaving the screen IDs as the working links.
        ''' </summary>
        Public Function CreateNewStopOrderRow(intLoadStopScreenID As Integer, intLoadOrderScreenID As Integer) As DataRow
            Dim objDRNew, objDRStop, objDROrder As DataRow
            Try
                objDRStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                If objDRStop Is Nothing Then Throw New Exception("Stop could not be found in the underlying data table.")
                objDROrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objDROrder Is Nothing Then Throw New Exception("Order could not be found in the underlying data table.")
                objDRNew = mobjDSLoad.Tables("LoadStopOrders").NewRow
                objDRNew.Item("LoadStopOrderID") = 0
                objDRNew.Item("LoadStopScreenID") = intLoadStopScreenID
                objDRNew.Item("LoadStopID") = Nz(objDRStop.Item("LoadStopID"), 0)
                objDRNew.Item("LoadOrderScreenID") = intLoadOrderScreenID
                objDRNew.Item("LoadOrderID") = Nz(objDROrder.Item("LoadOrderID"), 0)
                objDRNew.Item("PickupOrDropoff") = objDRStop.Item("PickupOrDropoff")
                ' The sequence is the table-wide row count plus one, including deleted rows and
                ' other stops' orders. For example, 3 existing rows give 4.
                objDRNew.Item("OrderSequence") = mobjDSLoad.Tables("LoadStopOrders").Rows.Count + 1
                objDRNew.Item("DeliveredOnTime") = True
                Return objDRNew
            Catch ex As Exception
                Throw ex
            Finally
                objDRStop = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns a detached PRO-to-order link. The saved PRO and order IDs become 0 when those
        ''' rows are unsaved.
        ''' </summary>
        Public Function CreateInvoiceOrderRow(intLoadInvoiceScreenID As Integer, intLoadOrderScreenID As Integer) As DataRow
            Dim objDRInvoice, objDROrder, objDRNew As DataRow
            Try
                objDRInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If objDRInvoice Is Nothing Then Throw New Exception("PRO not found in underlying dataset.")

                objDROrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objDROrder Is Nothing Then Throw New Exception("Order not found in underlying dataset.")

                objDRNew = mobjDSLoad.Tables("LoadInvoiceOrders").NewRow
                objDRNew.Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                objDRNew.Item("LoadInvoiceID") = Nz(objDRInvoice.Item("LoadInvoiceID"), 0)
                objDRNew.Item("LoadOrderScreenID") = intLoadOrderScreenID
                objDRNew.Item("LoadOrderID") = Nz(objDROrder.Item("LoadOrderID"), 0)
                ' As with stop orders, the sequence counts every row in LoadInvoiceOrders, not
                ' only this PRO's rows.
                objDRNew.Item("OrderSequence") = mobjDSLoad.Tables("LoadInvoiceOrders").Rows.Count + 1

                Return objDRNew

            Catch ex As Exception
                Throw ex
            Finally
                objDRInvoice = Nothing
                objDROrder = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns a detached PRO-to-stop link, which is the kind of row SetStopAgentContactID
        ''' scans when checking carrier conflicts.
        ''' </summary>
        Public Function CreateInvoiceStopRow(intLoadInvoiceScreenID As Integer, intLoadStopScreenID As Integer) As DataRow
            Dim objDRInvoice, objDRStop, objDRNew As DataRow
            Try
                objDRInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If objDRInvoice Is Nothing Then Throw New Exception("PRO not found in underlying dataset.")

                objDRStop = mobjDSLoad.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                If objDRStop Is Nothing Then Throw New Exception("PRO not found in underlying dataset.")

                objDRNew = mobjDSLoad.Tables("LoadInvoiceStops").NewRow
                objDRNew.Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                objDRNew.Item("LoadInvoiceID") = Nz(objDRInvoice.Item("LoadInvoiceID"), 0)
                objDRNew.Item("LoadStopScreenID") = intLoadStopScreenID
                objDRNew.Item("LoadStopID") = Nz(objDRStop.Item("LoadStopID"), 0)

                Return objDRNew
            Catch ex As Exception
                Throw ex
            Finally
                objDRInvoice = Nothing
                objDRStop = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds a detached order populated with defaults from the load and the current user. The
        ''' caller adds it, for example through AddOrderToLoad.
        ''' </summary>
        Public Function CreateNewOrderRow(Optional intOrderContactID As Integer = 0, Optional strOrderContactCode As String = "", Optional strOrderContactName As String = "") As DataRow
            Dim strReturn As String
            Dim objDR As DataRow
            Try
                objDR = mobjDSLoad.Tables("LoadOrders").NewRow
                With objDR
                    .Item("LoadID") = Me.LoadDataRow.Item("LoadID")
                    .Item("LoadOrderStatusID") = clsTFEnums.LoadOrderStatusID.Available
                    .Item("SystemOfMeasurement") = Me.LoadDataRow.Item("SystemOfMeasurement")
                    .Item("OrderSourceTypeID") = clsTFEnums.OrderSourceTypeID.Load
                    ' Only a saved load, with a LoadID other than "0", gets a source description
                    ' naming it.
                    If CType(Me.LoadDataRow.Item("LoadID"), String) <> "0" Then .Item("OrderSourceDescription") = "Load ID " & CType(Me.LoadDataRow.Item("LoadID"), String)
                    .Item("LoadOrderID") = 0
                    .Item("OrderSequence") = mobjDSLoad.Tables("LoadOrders").Rows.Count + 1
                    .Item("EquipmentTypeID") = Me.mobjUserInfo.DefaultEquipmentTypeID
                    ' IsUS is True only when the user's default country is exactly "US".
                    .Item("IsUS") = (Me.mobjUserInfo.DefaultCountry = "US")
                    .Item("PickupRequestedCountry") = Me.mobjUserInfo.DefaultCountry
                    .Item("DropoffRequestedCountry") = Me.mobjUserInfo.DefaultCountry
                    .Item("BillToCountry") = Me.mobjUserInfo.DefaultCountry
                    ' SetOrderContactID reports failure as a non-empty message, which is raised as
                    ' the error. An empty string means success.
                    strReturn = Me.SetOrderContactID(objDR, intOrderContactID)
                    If strReturn <> "" Then Throw New Exception(strReturn)
                    ' The requested pickup begin date defaults to today, stored in the integer
                    ' date form that AddLoadStopOrder later copies onto stops.
                    .Item("PickupRequestedDateTimeBeginInt") = ConvertDateToInteger(Today)
                    .Item("LoadOrderReadyStatus") = "Ready"
                    .Item("ImportExportDomestic") = Me.mobjUserInfo.DefaultImportExportDomestic
                End With
                Return objDR
            Catch ex As Exception
                Throw ex
            Finally
                objDR = Nothing
            End Try
        End Function

    End Class
End Namespace
