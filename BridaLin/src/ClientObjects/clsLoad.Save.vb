' Saves one load and all its child rows through an ILoads service obtained from the object
' activator. An existing load must hold a write lock, which is renewed first and released after a
' successful save. Deleted child rows are gathered before AcceptChanges, and their IDs are passed
' to the service as arrays. Validation and unlinked-stop checks can stop the save and return
' warning text, which the caller may override on a later call. A new load receives its ID before
' blank order numbers, PRO numbers and carrier details are filled in, because those defaults
' depend on that ID.
Imports System.Text
Imports BridaLin.ClientObjects

Namespace ClientObjects
Partial Public Class clsLoad
    Inherits clsClientObject

#Region "Public Member Variables"
#End Region

    ''' <summary>
    ''' Returns True once the load is stored. Returns False with strWarnings and strWarningType set
    ''' when validation or the stop-to-order check stops the save, so the caller can show the text
    ''' and call again with the matching override flag. Errors are raised as exceptions.
    ''' </summary>
    Public Function SaveLoad(ByVal bOverrideValidationWarnings As Boolean, ByVal bOverrideUnlinkedOrdersWarning As Boolean, ByVal bOverrideMissingPODWarning As Boolean, ByRef strWarnings As String, ByRef strWarningType As String, Optional ByVal bIgnoreBillToErrors As Boolean = False) As Boolean
        Dim objLoads As ILoads
        Dim lngLoadID As Int32
        Dim lngPosition As Int16
        Dim lngDeleteLoadStops() As Int32
        Dim lngDeleteLoadInvoices() As Int32
        Dim lngDeleteLoadInvoiceCharges() As Int32
        Dim lngDeleteLoadInvoiceSalesReps() As Int32
        Dim lngDeleteLoadOrders() As Int32
        Dim lngDeleteLoadOrderItems() As Int32
        Dim lngDeleteLoadStopOrders() As Int32
        Dim lngDeleteLoadInvoiceCodes() As Int32
        Dim lngDeleteLoadInvoiceAdjustments() As Int32
        Dim lngDeleteAuditCharges() As Int32
        ' A single-element array that is passed to SaveAuditLoad and never filled in this method.
        Dim lngValueArray(0) As Int32
        Dim lngLocalOffset As Int32
        Dim dtProNumbers As DataTable
        Dim drLoadDataRow As DataRow
        Dim dcCloneColumn As DataColumn

        Try
            ' Read-only loads are rejected before any lock or data work is done.
            If Me.IsReadOnly Then Throw New Exception("Unable to save a read-only load.") 'Supports JSON import only.
            If mbAddNew = False Then
                'Check that the record is locked before saving.
                If clsStringFunctions.Nz(Me.LoadDataRow("LoadID"), 0) = 0 Then Throw New Exception("No LoadID has been obtained.")

                'Check that a write lock is required and that one is available.
                If mlngWriteLockID = 0 Then Throw New Exception("No write lock specified for the load.")

                'Renew the write lock.
                RenewWriteLock()
            End If

            'Get all the deleted entities.
            GetDeletedRecords()

            'Set any existing data to unchanged - we use unchanged in the proc so we can update just the fields that have changed.
            mobjDSLoad.AcceptChanges()

            ' Runs after AcceptChanges, so any row it alters is left marked as changed for the
            ' save. GetDeletedRecords has to run before AcceptChanges, because AcceptChanges
            ' removes rows in the Deleted state from their tables.
            SyncLoadTotals(mbIncludeAuditTables)

            'Validate the code.
            strWarnings = ""

            ' With overrides on, a False result cannot be a plain warning, and an empty warning
            ' text gives the user nothing to act on. Both cases are therefore raised as errors
            ' rather than returned.
            If ValidateLoad(bOverrideValidationWarnings, strWarnings, bIgnoreBillToErrors) = False Then
                If bOverrideValidationWarnings = True Then Throw New Exception("Validation failed for an unknown reason.")
                If strWarnings = "" Then Throw New Exception("Validation failed for an unknown reason.")
                strWarningType = "Validation"
                Return False
            End If

            ' A stop counts as unlinked when it has no child rows through the
            ' LoadStopsToLoadStopOrders relation. The first one found ends the scan and returns
            ' the question text instead of saving.
            If bOverrideUnlinkedOrdersWarning = False Then
                Dim blnUnlinkedOrdersFound As Boolean
                For Each drStop As DataRow In mobjDSLoad.Tables("LoadStops").Rows
                    If drStop.RowState <> DataRowState.Deleted Then
                        If drStop.GetChildRows("LoadStopsToLoadStopOrders").Length = 0 Then
                            blnUnlinkedOrdersFound = True
                            Exit For
                        End If
                    End If
                Next
                If blnUnlinkedOrdersFound Then
                    strWarnings = "Warning: Not all stops are linked to an order." & vbNewLine & "It is very important that all stops record the orders that are picked up or dropped off on them." & vbNewLine & "Would you like to correct this now?"
                    strWarningType = "Unlinked Orders"
                    Return False
                End If
            End If

            'Convert the collections to arrays.
            lngPosition = 0
            ' ReDim to Count - 1 gives a zero-length array for an empty collection (Count 0 gives
            ' an upper bound of -1), so the service still receives an array. The same pattern
            ' repeats for each deletion collection below.
            ReDim lngDeleteLoadStops(mcolDeleteLoadStops.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadStops.Values
                lngDeleteLoadStops(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadInvoices(mcolDeleteLoadInvoices.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadInvoices.Values
                lngDeleteLoadInvoices(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadInvoiceCharges(mcolDeleteLoadInvoiceCharges.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadInvoiceCharges.Values
                lngDeleteLoadInvoiceCharges(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadInvoiceSalesReps(mcolDeleteLoadInvoiceSalesReps.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadInvoiceSalesReps.Values
                lngDeleteLoadInvoiceSalesReps(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadOrders(mcolDeleteLoadOrders.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadOrders.Values
                lngDeleteLoadOrders(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadOrderItems(mcolDeleteLoadOrderItems.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadOrderItems.Values
                lngDeleteLoadOrderItems(lngPosition) = lngID
                lngPosition += 1
            Next
            lngPosition = 0
            ReDim lngDeleteLoadStopOrders(mcolDeleteLoadStopOrders.Count - 1)
            For Each lngID As Integer In mcolDeleteLoadStopOrders.Values
                lngDeleteLoadStopOrders(lngPosition) = lngID
                lngPosition += 1
            Next
            ' The three audit deletion arrays are filled only for audit saves. Otherwise they stay
            ' Nothing, and only the SaveAuditLoad call uses them.
            If mbIncludeAuditTables Then
                lngPosition = 0
                ReDim lngDeleteLoadInvoiceCodes(mcolDeleteLoadInvoiceCodes.Count - 1)
                For Each lngID As Integer In mcolDeleteLoadInvoiceCodes.Values
                    lngDeleteLoadInvoiceCodes(lngPosition) = lngID
                    lngPosition += 1
                Next
                lngPosition = 0
                ReDim lngDeleteLoadInvoiceAdjustments(mcolDeleteLoadInvoiceAdjustments.Count - 1)
                For Each lngID As Integer In mcolDeleteLoadInvoiceAdjustments.Values
                    lngDeleteLoadInvoiceAdjustments(lngPosition) = lngID
                    lngPosition += 1
                Next
                lngPosition = 0
                ReDim lngDeleteAuditCharges(mcolDeleteAuditCharges.Count - 1)
                For Each lngID As Integer In mcolDeleteAuditCharges.Values
                    lngDeleteAuditCharges(lngPosition) = lngID
                    lngPosition += 1
                Next
            End If

            'Get the new TCOLoad object.
            objLoads = CType(Me.mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

            ' A zero or null LoadID is allowed only for a new load. An existing load without an ID
            ' was already rejected above, so this exception guards the path where mbAddNew is
            ' False.
            If clsStringFunctions.Nz(Me.LoadDataRow("LoadID"), 0) = 0 Then
                'Flag is set to only allow new records to be added through JSON import.
                If Not mbAddNew Then
                    Throw New Exception("LoadID is 0 and new flag not set.")
                Else
                    'Get the next subscriber load number for the record.
                    lngLoadID = objLoads.GetNewLoadID(Me.mRequestSettings)

                    'Update the new load number through the record set,
                    For Each dTable As DataTable In mobjDSLoad.Tables
                        ' Every table with a LoadID column gets the new ID on each of its rows
                        ' that is not deleted, which keeps child rows pointing at the parent
                        ' before the dataset is sent.
                        For Each dColumn As DataColumn In dTable.Columns
                            If dColumn.ColumnName = "LoadID" Then
                                For Each dRow As DataRow In dTable.Rows
                                    If dRow.RowState <> DataRowState.Deleted Then dRow(dColumn.ColumnName) = lngLoadID
                                Next
                                ' Stops the column scan once LoadID is found, since a table holds
                                ' at most one column with that name.
                                Exit For
                            End If
                        Next
                    Next
                End If
            Else
                lngLoadID = System.Convert.ToInt32(clsStringFunctions.Nz(Me.LoadDataRow("LoadID"), 0))
            End If

            'Update any ProNumbers that are set as empty.
            For Each drow As DataRow In mobjDSLoad.Tables("LoadOrders").Rows
                ' Blank order numbers default to "L" plus the load ID, so load 1234 gives "L1234".
                ' This needs lngLoadID to be set first, which is why it runs after the ID step.
                If drow("OrderNumber").ToString.Trim = "" Then
                    drow("OrderNumber") = "L" & lngLoadID.ToString
                End If
            Next
            For Each drow As DataRow In mobjDSLoad.Tables("LoadInvoices").Rows
                ' Only Charge invoices that are not deleted get a PRO number and carrier defaults.
                If drow.RowState <> DataRowState.Deleted AndAlso drow("LoadInvoiceType").ToString = "Charge" Then

                    If drow("PRONumber").ToString = "" Then
                        ' The PRO number service gets the whole dataset and the invoice's agent
                        ' contact (0 when null). The first column of its first returned row
                        ' becomes the PRO number, and an empty result aborts the save.
                        dtProNumbers = CType(Me.mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetNewPRONumber(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mintSubscriberID, mobjDSLoad, mobjUserInfo.PRONumberType, CInt(clsStringFunctions.Nz(drow("AgentContactID"), 0))).Tables(0)
                        If dtProNumbers.Rows.Count = 0 Then
                            Throw New Exception("An error occurred retrieving a new pro number.")
                        Else
                            drow("PRONumber") = clsStringFunctions.Nz(dtProNumbers.Rows(0)(0))
                        End If
                    End If

                    ' A Charge invoice with no carrier name copies SCAC, name and service
                    ' description from the first Cost invoice that is not deleted. If there is
                    ' none, the fields are left as they are.
                    If drow("CarrierName").ToString = "" Then
                        ' lngPosition is reused here as a row index, so its Int16 range also caps
                        ' this scan.
                        For lngPosition = 0 To mobjDSLoad.Tables("LoadInvoices").Rows.Count - 1 Step 1
                            If mobjDSLoad.Tables("LoadInvoices").Rows(lngPosition).RowState <> DataRowState.Deleted AndAlso mobjDSLoad.Tables("LoadInvoices").Rows(lngPosition)("LoadInvoiceType").ToString = "Cost" Then
                                drow("CarrierSCAC") = mobjDSLoad.Tables("LoadInvoices").Rows(lngPosition)("CarrierSCAC")
                                drow("CarrierName") = mobjDSLoad.Tables("LoadInvoices").Rows(lngPosition)("CarrierName")
                                drow("CarrierServiceDescription") = mobjDSLoad.Tables("LoadInvoices").Rows(lngPosition)("CarrierServiceDescription")
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next

            'Set the offset between local and universal time.
            lngLocalOffset = clsDataFunctions.GetUTCOffset(DateInterval.Hour)

            ' Audit saves need a current audit screen. They go through SaveAuditLoad, which
            ' returns an array whose element 2 is written back as the load ID.
            If mbIncludeAuditTables Then
                If mintCurrentAuditScreenID = 0 Then Throw New Exception("Audit not specified on load object.")
                mintSaveAuditLoadReturnArray = objLoads.SaveAuditLoad(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mintSubscriberID, mbAddNew, mobjDSLoad, mintCurrentAuditScreenID, lngDeleteLoadInvoiceCharges, lngDeleteLoadInvoiceSalesReps, lngDeleteLoadInvoiceAdjustments, lngDeleteLoadInvoiceCodes, lngDeleteLoadOrderItems, lngValueArray, lngDeleteAuditCharges, lngLocalOffset, Me.mobjUserInfo.UserName)
                Me.LoadDataRow("LoadID") = mintSaveAuditLoadReturnArray(2)
            Else
                ' The plain save returns the stored load ID directly. For a new load this replaces
                ' the ID assigned above with whatever the service returns.
                Me.LoadDataRow("LoadID") = objLoads.SaveLoad(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mintSubscriberID, mbAddNew, mobjDSLoad, lngDeleteLoadStops, lngDeleteLoadInvoices, lngDeleteLoadInvoiceCharges, lngDeleteLoadInvoiceSalesReps, lngDeleteLoadOrders, lngDeleteLoadOrderItems, lngDeleteLoadStopOrders, lngLocalOffset, Me.mobjUserInfo.UserName)
            End If

            ' Only existing loads took a write lock at the start, so only they release it here,
            ' after the save succeeds. When an exception is thrown earlier, the lock is not
            ' released here.
            If Me.AddNew = False Then
                Me.ReleaseWriteLock(True)
            End If

            ' Quote events are copied only for a new load created from a quote with a nonzero
            ' QuoteID, and only after the save, so the final LoadID is available.
            If Me.AddNew AndAlso mobjSourceQuote IsNot Nothing AndAlso mobjSourceQuote.QuoteID <> 0 Then
                objLoads.CopyCustomerOrderEventsToLoad(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mobjUserInfo.SubscriberID, mobjSourceQuote.QuoteID, Convert.ToInt32(Me.LoadDataRow("LoadID")), Me.mobjUserInfo.UserName)
            End If

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            objLoads = Nothing
            ' Disposes the table from the last PRO number lookup, if any was made.
            If dtProNumbers IsNot Nothing Then dtProNumbers.Dispose()
            drLoadDataRow = Nothing
            dcCloneColumn = Nothing
        End Try
    End Function

End Class
End Namespace
