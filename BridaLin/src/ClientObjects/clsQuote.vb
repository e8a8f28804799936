' Wraps one customer-order quote held in an ADO.NET DataSet and carries it through loading,
' editing, carrier assignment and saving, using service interfaces obtained from the object
' activator. Setting QuoteID fetches or builds the data and hands it to SetQuoteDataSet, which
' settles add or edit mode, read-only status and the write lock. SaveQuote later renews that lock,
' collects the keys of deleted child rows, recalculates totals, validates, sends everything to
' ICustomerOrders and releases the lock. The fill methods (AddBidToQuote, AddLoadOrderToQuote,
' CreateQuoteFromWebQuote, AssignCarrier) copy rows from other datasets into the quote and end
' with SyncQuoteTotals, so header totals match the items and charges. Shared state lives in the
' private fields: the dataset, the lock id, the mode flags and the two delete-key collections, and
' most methods assume SetQuoteDataSet has already run.
Imports BridaLin.ClientObjects
Namespace ClientObjects
    ''' <summary>
    ''' Serializable is what lets Clone round-trip the object through BinaryFormatter; every field
    ''' value, including those declared in clsClientObject, must itself be serializable or Clone
    ''' throws.
    ''' </summary>
    <Serializable()> _
    Public Class clsQuote
        Inherits clsClientObject
        Implements System.ICloneable
        ''' <summary>
        ''' The whole quote: a header row plus the child tables CustomerOrderItems,
        ''' CustomerOrderCharges and CustomerOrderAccessorials. QuoteDataRow and QuoteID read table
        ''' 0, row 0, while other methods name CustomerOrders row 0, so the code relies on these
        ''' being the same row. Nothing until QuoteID is set or SetQuoteDataSet is called.
        ''' </summary>
        Private mobjDSQuote As System.Data.DataSet
        ''' <summary>
        ''' Server write lock id for edit mode; 0 means no lock is held. SetQuoteDataSet uses 0
        ''' versus nonzero to choose between GetWriteLock and RenewWriteLock, and SaveQuote refuses
        ''' to save an existing quote without one.
        ''' </summary>
        Private mlngWriteLockID As Long
        ''' <summary>
        ''' True when GetRowReadOnlyStatus returned any text for the row, or when obtaining or
        ''' renewing a lock failed; SaveQuote rejects a save while it is set unless TogglingCanceled
        ''' is True.
        ''' </summary>
        Private mbIsReadOnly As Boolean
        ''' <summary>
        ''' True while the quote has not been stored yet; such quotes never take a write lock, and
        ''' the flag is passed to the save service so it knows to insert.
        ''' </summary>
        Private mbAddNew As Boolean
        ''' <summary>
        ''' Taken from the constructor. When True, a new quote gets its CustomerOrderID and order
        ''' number at once in the QuoteID setter; otherwise the ID stays 0 until SaveQuote requests
        ''' one.
        ''' </summary>
        Private mbGenerateNewQuoteID As Boolean
        ''' <summary>
        ''' Lets SaveQuote proceed on a read-only quote; SetQuoteDataSet resets it to False every
        ''' time the data is replaced.
        ''' </summary>
        Private mbTogglingCanceled As Boolean
        ''' <summary>
        ''' Holds the reference handed to SetNewLoadObject.
        ''' </summary>
        Private mobjNewLoad As clsLoad
        ''' <summary>
        ''' Keys and values are both the CustomerOrderChargeID of charge rows deleted since the data
        ''' was loaded; filled by GetDeletedRecords and turned into the delete array in SaveQuote.
        ''' The Hashtable is recreated by SetQuoteDataSet and survives a failed save until
        ''' ClearDeleteCollections empties it.
        ''' </summary>
        Private mcolDeleteCharges As System.Collections.IDictionary
        ''' <summary>
        ''' Same as the charge collection, but for the CustomerOrderItemID of deleted item rows.
        ''' </summary>
        Private mcolDeleteItems As System.Collections.IDictionary
        ''' <summary>
        ''' Makes a deep copy by serializing the whole object graph, including the quote DataSet
        ''' with its row states and the delete collections, into memory and deserializing it again.
        ''' The copy shares no rows with the original, so edits to one never reach the other. Fails
        ''' with a serialization exception if any referenced object is not serializable.
        ''' </summary>
        Public Function Clone() As Object _
            Implements System.ICloneable.Clone

            Dim objMemoryStream As New System.IO.MemoryStream
            Dim objBinaryFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            objBinaryFormatter.Serialize(objMemoryStream, Me)

            ' Rewinds the stream; without this, Deserialize would start reading at the end of the
            ' data just written and fail.
            objMemoryStream.Seek(0, IO.SeekOrigin.Begin)

            Dim objClone As clsQuote = CType(objBinaryFormatter.Deserialize(objMemoryStream), clsQuote)

            objMemoryStream.Close()

            Return objClone
        End Function
        Public Property TogglingCanceled() As Boolean
            Get
                Return mbTogglingCanceled
            End Get
            Set(ByVal Value As Boolean)
                mbTogglingCanceled = Value
            End Set
        End Property
        ''' <summary>
        ''' Exposes the live dataset, not a copy; changes made through it are exactly what SaveQuote
        ''' validates and sends.
        ''' </summary>
        Public ReadOnly Property QuoteDataSet() As System.Data.DataSet
            Get
                Return mobjDSQuote
            End Get
        End Property
        ''' <summary>
        ''' Header row of the quote. The Catch turns a missing dataset, table or row into Nothing,
        ''' so callers such as SetDefaultShipperProperties can test for it instead of handling an
        ''' exception.
        ''' </summary>
        Public ReadOnly Property QuoteDataRow() As System.Data.DataRow
            Get
                Try
                    Return mobjDSQuote.Tables(0).Rows(0)
                Catch
                    Return Nothing
                End Try
            End Get
        End Property
        Public ReadOnly Property IsReadOnly() As Boolean
            Get
                Return mbIsReadOnly
            End Get
        End Property
        ''' <summary>
        ''' Only SetQuoteDataSet changes this, so it stays True after a save without refresh and
        ''' becomes False after a refreshing save.
        ''' </summary>
        Public ReadOnly Property AddNew() As Boolean
            Get
                Return mbAddNew
            End Get
        End Property
        Public ReadOnly Property WriteLockID() As Long
            Get
                Return mlngWriteLockID
            End Get
        End Property
        ''' <summary>
        ''' Only passes the request context to the base class and records whether IDs are generated
        ''' up front. No quote data exists until QuoteID is set or SetQuoteDataSet is called, and
        ''' until then QuoteID reads 0 and QuoteDataRow reads Nothing.
        ''' </summary>
        Public Sub New(ByRef RequestSettings As System.Collections.IDictionary, ByRef objObjectActivator As clsObjectActivator, ByVal objUserInfo As clsUserInfo, ByVal bGenerateNewQuoteID As Boolean)
            MyBase.New(RequestSettings, objObjectActivator, objUserInfo)
            mbGenerateNewQuoteID = bGenerateNewQuoteID
        End Sub
        ''' <summary>
        ''' Reading returns CustomerOrderID of the header row, or 0 when there is no data yet.
        ''' Setting it reloads the entire quote: 0 builds a fresh unsaved quote with defaults, any
        ''' other value fetches that order, and both paths end in SetQuoteDataSet.
        ''' </summary>
        Public Property QuoteID() As Integer
            Get
                Try
                    ' A DBNull CustomerOrderID fails the conversion to Integer and also lands in
                    ' the Catch, giving 0 just like a missing row.
                    Return mobjDSQuote.Tables(0).Rows(0).Item("CustomerOrderID")
                Catch
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Dim objICustomerOrders As ICustomerOrders
                Dim objILookups As ILookups
                Dim objDTStatuses As System.Data.DataTable
                Dim blnDataSetError As Boolean
                Dim objDSQuote As System.Data.DataSet
                Dim objDRQuote As System.Data.DataRow
                Dim blnAddNew As Boolean
                Dim dtePickupOrDropoffDate As Date
                Dim lngContactID As Integer
                Dim objDRStatus As System.Data.DataRow
                Dim objDSContact As System.Data.DataSet
                Try
                    objICustomerOrders = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ICustomerOrders,BridaLin"))
                    objILookups = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin"))

                    ' The service is called for 0 as well; for a new quote the returned
                    ' CustomerOrders table supplies the layout for NewRow below.
                    objDSQuote = objICustomerOrders.GetCustomerOrder( _
                        mRequestSettings, _
                        mobjUserInfo.CompanyID, _
                        mobjUserInfo.SubscriberID, _
                        Value, _
                        mobjUserInfo.UserName)

                    ' New quote path: the lock id is cleared because an unsaved quote has nothing
                    ' to lock.
                    If Value = 0 Then
                        blnAddNew = True
                        mlngWriteLockID = 0
                        objDRQuote = objDSQuote.Tables("CustomerOrders").NewRow
                        With objDRQuote
                            ' Example: with generation on and the service returning 1234, the
                            ' order number becomes CS1234 for the CompanySource company and Q1234
                            ' for any other company.
                            If mbGenerateNewQuoteID = True Then
                                .Item("CustomerOrderID") = objICustomerOrders.GetNewCustomerOrderID(mRequestSettings)
                                If mobjUserInfo.CompanyID = clsTFEnums.Company.CompanySource Then
                                    .Item("OrderNumber") = "CS" & .Item("CustomerOrderID").ToString
                                Else
                                    .Item("OrderNumber") = "Q" & .Item("CustomerOrderID").ToString
                                End If
                            Else
                                ' Left at 0 so SaveQuote knows it must request an ID at save time.
                                .Item("CustomerOrderID") = 0
                            End If
                            ' The status row whose id equals the New enum value supplies both id
                            ' and description; if no row matches, both columns keep their table
                            ' defaults.
                            objDTStatuses = objILookups.GetCustomerOrderStatuses(mRequestSettings).Tables(0)
                            For Each objDRStatus In objDTStatuses.Rows
                                If objDRStatus.Item("CustomerOrderStatusID") = clsTFEnums.CustomerOrderStatusID.New Then
                                    .Item("CustomerOrderStatusID") = objDRStatus.Item("CustomerOrderStatusID")
                                    .Item("CustomerOrderStatusDescription") = objDRStatus.Item("CustomerOrderStatusDescription")
                                    Exit For
                                End If
                            Next
                            'BEGIN DEFAULTS
                            .Item("MethodOfPayment") = "PPD"
                            ' Pickup begin date defaults to today, stored only in the integer form
                            ' produced by ConvertDateToInteger; the begin and end time columns are
                            ' set to null explicitly.
                            dtePickupOrDropoffDate = Today
                            .Item("SystemOfMeasurement") = mobjUserInfo.DefaultSystemOfMeasurement
                            .Item("PickupRequestedDateTimeBeginInt") = clsDataFunctions.ConvertDateToInteger(dtePickupOrDropoffDate)
                            .Item("PickupRequestedDateTimeBeginTime") = System.DBNull.Value
                            .Item("PickupRequestedDateTimeEndTime") = System.DBNull.Value
                            ' Equipment type, the three countries, load type and the import/export
                            ' flag all start from the signed-in user's defaults.
                            .Item("EquipmentTypeID") = mobjUserInfo.DefaultEquipmentTypeID
                            .Item("LoadID") = 0
                            .Item("LoadOrderID") = 0
                            .Item("ConsigneeCountry") = mobjUserInfo.DefaultCountry
                            .Item("ShipperCountry") = mobjUserInfo.DefaultCountry
                            .Item("BillToCountry") = mobjUserInfo.DefaultCountry
                            .Item("LoadTypeID") = mobjUserInfo.DefaultLoadTypeID
                            .Item("ImportExportDomestic") = mobjUserInfo.DefaultImportExportDomestic
                            ' The bill-as contact comes from the user's preference for the default
                            ' load type, looked up with the key K plus that id, for example K3 for
                            ' load type 3. Any failure, such as a missing key or a value of
                            ' another type, falls back to 0 instead of stopping the new quote.
                            Try
                                lngContactID = CType(mobjUserInfo.LoadTypePreferences("K" & mobjUserInfo.DefaultLoadTypeID), clsUserLoadTypePreference).BillAsContactID
                                If lngContactID = 0 Then lngContactID = 0
                            Catch ex As Exception
                                lngContactID = 0
                            End Try
                            .Item("ChargeAgentContactID") = lngContactID
                            ' A nonzero contact is kept only if the contact lookup returns exactly
                            ' one row, whose ContactServiceID becomes the charge agent service;
                            ' zero or several rows reset both charge agent columns to 0.
                            If lngContactID <> 0 Then
                                'need to set service id
                                objDSContact = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, lngContactID, False)
                                If objDSContact.Tables(0).Rows.Count = 1 Then
                                    .Item("ChargeAgentContactServiceID") = objDSContact.Tables(0).Rows(0).Item("ContactServiceID")
                                Else
                                    .Item("ChargeAgentContactID") = 0
                                    .Item("ChargeAgentContactServiceID") = 0
                                End If
                            End If
                            'END DEFAULTS
                        End With
                        ' The row is added only after all defaults are set, so it enters the table
                        ' in Added state with its final values.
                        objDSQuote.Tables("CustomerOrders").Rows.Add(objDRQuote)
                    Else
                        ' Existing quote path: the header row must be present, and both an
                        ' indexing failure and a missing row end in the same generic exception.
                        blnAddNew = False
                        blnDataSetError = False
                        Try
                            objDRQuote = objDSQuote.Tables("CustomerOrders").Rows(0)
                        Catch ex As Exception
                            blnDataSetError = True
                        End Try
                        If objDRQuote Is Nothing Then blnDataSetError = True
                        If blnDataSetError = True Then
                            Throw New Exception("Error retrieving quote from database.")
                        End If
                    End If
                    ' Both paths require the charges table, since GetDeletedRecords, ValidateQuote
                    ' and SyncQuoteTotals all read it.
                    If objDSQuote.Tables("CustomerOrderCharges") Is Nothing Then
                        Throw New Exception("Error retrieving quote and charges from database.")
                    End If

                    ' Hands over the data and mode; this is where read-only status and the write
                    ' lock are settled.
                    SetQuoteDataSet(objDSQuote, blnAddNew)

                Catch ex As Exception
                    ' Rethrows to the caller; the Finally below still runs and disposes the
                    ' contact lookup dataset if one was fetched.
                    Throw (ex)
                Finally
                    objICustomerOrders = Nothing
                    objILookups = Nothing
                    objDRQuote = Nothing
                    objDSQuote = Nothing
                    objDTStatuses = Nothing
                    objDRStatus = Nothing
                    If objDSContact IsNot Nothing Then objDSContact.Dispose()
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Installs a dataset as the quote and settles the mode; called by the QuoteID setter and
        ''' by SaveQuote after a refreshing save. mbAddNew and mobjDSQuote are assigned first
        ''' because the lock methods and QuoteID read them. A new quote drops any lock id and is
        ''' editable; an existing one either obtains a lock or renews the one already held.
        ''' </summary>
        Public Sub SetQuoteDataSet(ByRef objDSQuote As System.Data.DataSet, ByVal bAddNew As Boolean)
            Try
                mbAddNew = bAddNew
                mobjDSQuote = objDSQuote
                If mbAddNew = True Then
                    mlngWriteLockID = 0
                    mbIsReadOnly = False
                Else
                    ' GetRowReadOnlyStatus returns text when the row should be read-only; only an
                    ' empty string leaves the quote editable.
                    mbIsReadOnly = (clsDataFunctions.GetRowReadOnlyStatus(mobjDSQuote, QuoteID, "CustomerOrder", mobjUserInfo) <> "")
                    ' A lock id left from an earlier load or from ReleaseWriteLock(True) is
                    ' renewed against the new data instead of requesting another. If the lock call
                    ' fails, the object is already marked read-only and the exception leaves
                    ' before the delete collections are recreated.
                    If mlngWriteLockID = 0 Then
                        Call GetWriteLock(True)
                    Else
                        Call RenewWriteLock()
                    End If
                End If
                ' Fresh collections each time the data is replaced, so delete keys from a previous
                ' dataset are never sent with the new one.
                mcolDeleteCharges = New System.Collections.Hashtable
                mcolDeleteItems = New System.Collections.Hashtable
            Catch ex As Exception
                Throw (ex)
            Finally
                ' Runs on success and failure alike, so the read-only override never survives a
                ' reload.
                mbTogglingCanceled = False
            End Try
        End Sub
        ''' <summary>
        ''' Requests a lock for the current CustomerOrderID and returns its id, or 0 in add mode,
        ''' where no server call is made. The id is cleared first, so after any failure it is 0 and
        ''' mbIsReadOnly is True before the exception is rethrown. bIsReadOnly is passed straight
        ''' through to the service.
        ''' </summary>
        Public Function GetWriteLock(ByVal bIsReadOnly As Boolean) As Long
            Dim objISystemUtilities As ISystemUtilities
            Try
                'clear write lock id
                mlngWriteLockID = 0
                'only get write lock if in edit mode
                If mbAddNew = False Then
                    objISystemUtilities = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    ' The lock is keyed by the entity name Customer Order and the header's
                    ' CustomerOrderID, so a header row must exist; RenewWriteLock uses the same
                    ' pair.
                    mlngWriteLockID = objISystemUtilities.GetWriteLock(mRequestSettings, "Customer Order", QuoteDataRow("CustomerOrderID"), bIsReadOnly, mobjUserInfo.UserName)
                End If
                'return write lock id
                Return mlngWriteLockID
            Catch ex As Exception
                'if write lock could not be obtained, move object to readonly
                mbIsReadOnly = True
                'clear write lock id
                mlngWriteLockID = 0
                'return error
                Throw (ex)
            Finally
                objISystemUtilities = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Extends the held lock on the server. In add mode it only clears the id and returns True.
        ''' In edit mode a missing id raises an exception, and that exception, like a service
        ''' failure, is caught below, so the object becomes read-only with id 0 before the error
        ''' reaches the caller.
        ''' </summary>
        Public Function RenewWriteLock() As Boolean
            Dim objISystemUtilities As ISystemUtilities
            Try
                'check to see if in edit mode
                If mbAddNew = True Then
                    'clear write lock id
                    mlngWriteLockID = 0
                Else
                    'see if write lock exists
                    If mlngWriteLockID = 0 Then
                        Throw New Exception("Cannot renew write lock. No write lock was obtained.")
                    End If
                    objISystemUtilities = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    objISystemUtilities.RenewWriteLock(mRequestSettings, "Customer Order", QuoteDataRow("CustomerOrderID"), mlngWriteLockID)
                End If
                Return True
            Catch ex As Exception
                'if cannot renew a write lock, set mode to read-only
                mbIsReadOnly = True
                'clear write lock id
                mlngWriteLockID = 0
                'return error
                Throw (ex)
            Finally

            End Try
        End Function
        ''' <summary>
        ''' Returns True without a server call when no lock is held. With bSetBackToIsReadOnly True
        ''' the id is kept after release, so a later SetQuoteDataSet renews it rather than
        ''' requesting a new one; with False the id is cleared.
        ''' </summary>
        Public Function ReleaseWriteLock(ByVal bSetBackToIsReadOnly As Boolean) As Boolean
            Dim objISystemUtilities As ISystemUtilities
            Try
                If mlngWriteLockID = 0 Then
                    Return True
                Else
                    objISystemUtilities = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    objISystemUtilities.ReleaseWriteLock(mRequestSettings, mlngWriteLockID, bSetBackToIsReadOnly)
                    If bSetBackToIsReadOnly = False Then
                        mlngWriteLockID = 0
                    End If
                    Return True
                End If
            Catch ex As Exception
                'return error
                Throw (ex)
            Finally

            End Try
        End Function
        Public Sub ClearDeleteCollections()
            'this is receive after save in case the save fails, so user
            'can re-save with modified data
            mcolDeleteCharges.Clear()
            ' Both collections are created in SetQuoteDataSet, so this method and
            ' GetDeletedRecords need that to have run first.
            mcolDeleteItems.Clear()
        End Sub
        ''' <summary>
        ''' Scans the charge and item tables for rows in Deleted state and records each original
        ''' primary key; a null key becomes 0 through Nz and is skipped like a 0 key. Deleted rows
        ''' exist only until AcceptChanges, which is why SaveQuote calls this just before each
        ''' AcceptChanges. Hashtable.Add throws on a key already present, so the same key must not
        ''' be collected twice without ClearDeleteCollections in between.
        ''' </summary>
        Public Sub GetDeletedRecords()
            'this collects the deleted records in case of save and should not be
            'cleared when a save is attempted
            Dim lngTempPK As Integer
            Dim objRows() As System.Data.DataRow
            Dim i As Integer

            Try
                ' Select with DataViewRowState.Deleted returns only deleted rows, and their
                ' Original version is read because a deleted row has no current values.
                objRows = mobjDSQuote.Tables("CustomerOrderCharges").Select(Nothing, Nothing, DataViewRowState.Deleted)
                For i = 0 To objRows.Length - 1
                    lngTempPK = clsStringFunctions.Nz(objRows(i).Item("CustomerOrderChargeID", DataRowVersion.Original), 0)
                    If lngTempPK <> 0 Then
                        mcolDeleteCharges.Add(lngTempPK, lngTempPK)
                    End If
                Next

                objRows = mobjDSQuote.Tables("CustomerOrderItems").Select(Nothing, Nothing, DataViewRowState.Deleted)
                For i = 0 To objRows.Length - 1
                    lngTempPK = clsStringFunctions.Nz(objRows(i).Item("CustomerOrderItemID", DataRowVersion.Original), 0)
                    If lngTempPK <> 0 Then
                        mcolDeleteItems.Add(lngTempPK, lngTempPK)
                    End If
                Next

            Catch ex As Exception
                Throw (ex)
            Finally

            End Try
        End Sub
        ''' <summary>
        ''' Saves the quote and returns True, or returns False with warning text in strWarnings and
        ''' strWarningType set to Validation; every other problem is thrown. Steps run in this
        ''' order: lock checks and renewal, delete collection with AcceptChanges, totals,
        ''' validation, ID and order number assignment, a second delete collection, conversion to
        ''' arrays, then the service call and lock release.
        ''' </summary>
        Public Function SaveQuote(ByVal bOverrideValidationWarnings As Boolean, ByRef strWarnings As String, ByRef strWarningType As String, ByVal bIgnoreBillToErrors As Boolean, ByVal bRefreshDataSet As Boolean) As Boolean
            Dim objICustomerOrders As ICustomerOrders
            Dim objDTQuoteChanges As System.Data.DataTable
            Dim objDRQuoteChange As System.Data.DataRow
            Dim objDCQuoteChange As System.Data.DataColumn
            Dim intNewQuoteID As Integer
            Dim i As Integer
            Dim aryDeleteItems() As Integer
            Dim aryDeleteCharges() As Integer

            Try
                'validate that overriding a read-only quote is not being attempted
                If Me.IsReadOnly And Not mbTogglingCanceled Then
                    Throw New Exception("Unable to save a read-only quote.")
                End If
                ' An existing quote must still have its ID and a lock, and renewing the lock here
                ' stops the save before anything is written if the lock can no longer be extended.
                If Not mbAddNew Then
                    If clsStringFunctions.Nz(QuoteDataRow("CustomerOrderID"), 0) = 0 Then
                        Throw New Exception("No QuoteID has been obtained.")
                    End If
                    If mlngWriteLockID = 0 Then
                        Throw New Exception("No write lock specified for the quote.")
                    End If
                    Call RenewWriteLock()
                End If

                ' Deleted keys must be captured before AcceptChanges, which removes deleted rows
                ' from their tables and marks every other row Unchanged.
                Call GetDeletedRecords()
                mobjDSQuote.AcceptChanges()

                ' Totals are recalculated before validation so the validator and the saved row see
                ' sums that match the current items and charges.
                SyncQuoteTotals()

                strWarnings = ""
                ' A False result comes back to the caller as a soft failure only when warning text
                ' exists and the override flag is off; any other False becomes an exception.
                If Not ValidateQuote(bOverrideValidationWarnings, strWarnings, bIgnoreBillToErrors) Then
                    If bOverrideValidationWarnings Then
                        Throw New Exception("Validation failed for an unknown reason.")
                    End If
                    If strWarnings = "" Then
                        Throw New Exception("Validation failed for an unknown reason.")
                    End If
                    strWarningType = "Validation"
                    Return False
                End If

                objICustomerOrders = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ICustomerOrders,BridaLin"))

                ' An ID of 0 is allowed only for a new quote. The ID obtained here is written into
                ' every non-deleted row of every table that has a CustomerOrderID column, so
                ' header and child rows agree before saving; setting a value on a deleted row
                ' would throw.
                If clsStringFunctions.Nz(QuoteDataRow("CustomerOrderID"), 0) = 0 Then
                    If mbAddNew = False Then
                        Throw New Exception("Quote ID is 0 and new flag not set.")
                    End If

                    intNewQuoteID = objICustomerOrders.GetNewCustomerOrderID(mRequestSettings)

                    For Each objDTQuoteChanges In mobjDSQuote.Tables
                        ' Find the CustomerOrderID column
                        For Each objDCQuoteChange In objDTQuoteChanges.Columns
                            If objDCQuoteChange.ColumnName = "CustomerOrderID" Then
                                For Each objDRQuoteChange In objDTQuoteChanges.Rows
                                    If objDRQuoteChange.RowState <> DataRowState.Deleted Then
                                        objDRQuoteChange.Item(objDCQuoteChange.ColumnName) = intNewQuoteID
                                    End If
                                Next
                                ' Stops scanning columns once the column is found; the outer loop
                                ' moves on to the next table.
                                Exit For
                            End If
                        Next
                    Next

                End If

                'set order number, if not already specified
                If QuoteDataRow("OrderNumber").ToString.Trim = "" Then
                    ' A blank or null order number is filled from the final ID, for example CS5678
                    ' for CompanySource and Q5678 otherwise; DBNull.ToString is empty, so null
                    ' counts as blank.
                    If mobjUserInfo.CompanyID = clsTFEnums.Company.CompanySource Then
                        QuoteDataRow("OrderNumber") = "CS" & QuoteID.ToString
                    Else
                        QuoteDataRow("OrderNumber") = "Q" & QuoteID.ToString
                    End If
                End If

                ' Picks up any deletions made since the first collection; rows already collected
                ' were removed by the earlier AcceptChanges, so they are not seen twice.
                Call GetDeletedRecords()

                i = 0
                ' The Hashtable values become a plain array for the service. With no deletions
                ' Count is 0 and ReDim to -1 yields an empty array, so the loop does nothing; with
                ' keys 7 and 9 the array holds both, in the Hashtable's own order.
                ReDim aryDeleteCharges(mcolDeleteCharges.Count - 1)
                For Each intNewQuoteID In mcolDeleteCharges.Values
                    aryDeleteCharges(i) = intNewQuoteID
                    i += 1
                Next

                i = 0
                ReDim aryDeleteItems(mcolDeleteItems.Count - 1)
                For Each intNewQuoteID In mcolDeleteItems.Values
                    aryDeleteItems(i) = intNewQuoteID
                    i += 1
                Next

                ' Leaves every row Unchanged before the dataset is sent.
                mobjDSQuote.AcceptChanges()

                ' With a refresh, the returned dataset replaces the current one through
                ' SetQuoteDataSet in edit mode, which also obtains or renews a lock; otherwise
                ' only the ID returned by the service is written back into the header row.
                If bRefreshDataSet = True Then
                    Call SetQuoteDataSet(objICustomerOrders.SaveCustomerOrderAndReturnDS(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, Me.AddNew, mobjDSQuote, mobjUserInfo.UserName, aryDeleteItems, aryDeleteCharges), False)
                Else
                    QuoteDataRow("CustomerOrderID") = objICustomerOrders.SaveCustomerOrder(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, Me.AddNew, mobjDSQuote, mobjUserInfo.UserName, aryDeleteItems, aryDeleteCharges)
                End If

                'release write lock
                If Not Me.AddNew Then 'if edit mode, release write lock and set back to read only
                    ' After a refresh AddNew is False even for a quote that was new, so its
                    ' just-obtained lock is released here too; passing True keeps the lock id in
                    ' mlngWriteLockID.
                    Call ReleaseWriteLock(True)
                End If
                Return True
            Catch ex As Exception
                Throw (ex)
            Finally
                objICustomerOrders = Nothing
                If objDTQuoteChanges IsNot Nothing Then objDTQuoteChanges.Dispose()
                objDRQuoteChange = Nothing
                objDCQuoteChange = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Recomputes header totals for every row in CustomerOrders from its children through the
        ''' two named relations, and returns True. Example: items with 2 and 3 pallets and charges
        ''' of 100 and 25.50 give TotalPallets 5 and TotalChargeAmount 125.50. Pallets, pieces and
        ''' charge amounts treat null as 0, but ActualWeight, DimWeight and Cube are added as they
        ''' are, so those item columns need values.
        ''' </summary>
        Public Function SyncQuoteTotals() As Boolean
            Dim i As Integer
            Dim intTotalPallets As Integer
            Dim intTotalPieces As Integer
            Dim decTotalActualWeight As Decimal
            Dim decTotalDimWeight As Decimal
            Dim decTotalCube As Decimal
            Dim objDRQuote As System.Data.DataRow
            Dim objDRChild As System.Data.DataRow

            Try
                For Each objDRQuote In mobjDSQuote.Tables("CustomerOrders").Rows
                    intTotalPallets = 0
                    intTotalPieces = 0
                    decTotalActualWeight = 0
                    decTotalDimWeight = 0
                    decTotalCube = 0
                    ' Declared inside the loop with an initializer, so it restarts at 0 for each
                    ' header row; the other totals are reset explicitly above.
                    Dim decTotalChargeAmount As Decimal = 0
                    Dim decCountItemLength As Decimal

                    For Each objDRChild In objDRQuote.GetChildRows("CustomerOrdersToCustomerOrderItems")
                        intTotalPallets += clsStringFunctions.Nz(objDRChild.Item("Pallets"), 0)
                        intTotalPieces += clsStringFunctions.Nz(objDRChild.Item("Pieces"), 0)
                        decTotalActualWeight += objDRChild.Item("ActualWeight")
                        decTotalDimWeight += objDRChild.Item("DimWeight")
                        decTotalCube += objDRChild.Item("Cube")
                    Next

                    ' TotalLength is derived only when it is null or 0, so a length entered by
                    ' hand or copied from a load order is kept; a calculated 0 leaves the column
                    ' as it was.
                    If clsStringFunctions.Nz(objDRQuote.Item("TotalLength"), 0) = 0 Then

                        decCountItemLength = clsDataFunctions.CalculateLength(objDRQuote.Item("SystemOfMeasurement").ToString, objDRQuote.GetChildRows("CustomerOrdersToCustomerOrderItems"))

                        If decCountItemLength <> 0 Then
                            objDRQuote.Item("TotalLength") = decCountItemLength
                        End If

                    End If

                    For Each objDRChild In objDRQuote.GetChildRows("CustomerOrdersToCustomerOrderCharges")
                        decTotalChargeAmount += clsStringFunctions.Nz(objDRChild.Item("ChargeAmount"), 0)
                    Next

                    ' All six totals are overwritten every time, so values copied in by
                    ' AddLoadOrderToQuote are replaced by the sums of the child rows.
                    With objDRQuote
                        .Item("TotalPallets") = intTotalPallets
                        .Item("TotalPieces") = intTotalPieces
                        .Item("TotalActualWeight") = decTotalActualWeight
                        .Item("TotalDimWeight") = decTotalDimWeight
                        .Item("TotalCube") = decTotalCube
                        .Item("TotalChargeAmount") = decTotalChargeAmount
                    End With

                Next
                Return True
            Catch ex As Exception
                Throw (ex)
            Finally
                objDRQuote = Nothing
                objDRChild = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Sets the column defaults of CustomerOrderItems from the shipper contact's
        ''' DefaultCommodity and DefaultFreightClass, so item rows created afterwards start with
        ''' them; existing rows are not touched. Does nothing without a header row or when
        ''' ShipperContactID is null or 0. A caller may pass a contact table it already holds;
        ''' otherwise the contact is fetched here, and with no rows the defaults stay as they were.
        ''' </summary>
        Public Sub SetDefaultShipperProperties(Optional ByVal objDT As System.Data.DataTable = Nothing)
            Dim objIContacts As BridaLin.IContacts
            Dim lngShipperContactID As Integer

            Try
                If Me.QuoteDataRow Is Nothing Then Exit Sub
                lngShipperContactID = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperContactID"), 0)
                If lngShipperContactID <> 0 Then
                    objIContacts = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

                    If objDT Is Nothing Then objDT = objIContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, lngShipperContactID, False).Tables(0)
                    If objDT.Rows.Count > 0 Then
                        mobjDSQuote.Tables("CustomerOrderItems").Columns("ItemDescription").DefaultValue = clsStringFunctions.Nz(objDT.Rows(0).Item("DefaultCommodity"))
                        ' A null freight class becomes 0 through Nz before the Decimal conversion.
                        mobjDSQuote.Tables("CustomerOrderItems").Columns("FreightClass").DefaultValue = CDec(clsStringFunctions.Nz(objDT.Rows(0).Item("DefaultFreightClass"), 0))
                    End If

                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If objDT IsNot Nothing Then objDT.Dispose()
                objIContacts = Nothing

            End Try
        End Sub
        ''' <summary>
        ''' Hard errors are thrown as exceptions with user-facing text: no Requested By contact, no
        ''' load type, any remaining charge without a charge code, or any remaining charge while no
        ''' bill-as contact is set. Soft warnings come back through strWarnings.
        ''' </summary>
        Private Function ValidateQuote(ByVal bOverrideWarnings As Boolean, ByRef strWarnings As String, ByVal bIgnoreBillToErrors As Boolean) As Boolean
            Dim objDRCharge As System.Data.DataRow

            Try

                With Me.QuoteDataRow

                    If clsStringFunctions.Nz(.Item("OrderContactID"), 0) = 0 Then
                        Throw New Exception("Please specify the 'Requested By' contact.")
                    End If

                    If clsStringFunctions.Nz(.Item("LoadTypeID"), 0) = 0 Then
                        Throw New Exception("Please specify a load type for this quote.")
                    End If

                    ' Deleted charges are skipped because reading a deleted row's current values
                    ' would throw; a single remaining charge is enough to require
                    ' ChargeAgentContactID.
                    For Each objDRCharge In mobjDSQuote.Tables("CustomerOrderCharges").Rows
                        If objDRCharge.RowState <> DataRowState.Deleted Then
                            If clsStringFunctions.Nz(objDRCharge.Item("ChargeID"), 0) = 0 Then
                                Throw New Exception("All charges must have a charge code specified before you can save this quote.")
                            End If
                            If clsStringFunctions.Nz(Me.QuoteDataRow.Item("ChargeAgentContactID"), 0) = 0 Then
                                Throw New Exception("A quote with customer charges must have a bill-as carrier specified.")
                            End If
                        End If
                    Next

                    ' Unless bill-to errors are ignored, the result of ValidateBillingInformation
                    ' is returned directly, so the warning handling below applies only when
                    ' bill-to errors are ignored.
                    If bIgnoreBillToErrors = False Then
                        Return clsDataFunctions.ValidateBillingInformation( _
                            "Cost", _
                            clsStringFunctions.Nz(.Item("LoadTypeID"), 0), _
                            clsStringFunctions.Nz(.Item("MethodOfPayment")), _
                            "", _
                            clsStringFunctions.Nz(.Item("OrderContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ParentOrderContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ShipperContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ParentShipperContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ConsigneeContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ParentConsigneeContactID"), 0), _
                            clsStringFunctions.Nz(.Item("BillToContactID"), 0), _
                            clsStringFunctions.Nz(.Item("ParentBillToContactID"), 0))
                    End If
                End With
                'check whether warning text exists
                If strWarnings <> "" Then
                    'there is warning text, check to see if warnings should be overridden
                    If bOverrideWarnings Then
                        'just clear warning text, and all is well
                        strWarnings = ""
                        Return True
                    Else
                        'warnings are present and will not be overriden
                        Return False
                    End If
                Else
                    'no warnings found during validation
                    Return True
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                objDRCharge = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Copies the first Bids row into the quote: origin and destination text trimmed (null
        ''' becomes an empty string), requested dates in all three forms, mileage, and comments as
        ''' special instructions; the bid reference number overwrites OrderNumber. One item row is
        ''' then added with the bid's pieces, pallets, weights and cube, and totals are resynced, so
        ''' they equal the sum over all items including the new one.
        ''' </summary>
        Public Function AddBidToQuote(ByVal objDSBid As System.Data.DataSet) As Boolean
            Dim objDRBid As System.Data.DataRow
            Dim objDRQuote As System.Data.DataRow
            Dim objDRQuoteItem As System.Data.DataRow
            Try
                objDRBid = objDSBid.Tables("Bids").Rows(0)
                objDRQuote = Me.QuoteDataRow
                With objDRQuote
                    .Item("OrderNumber") = objDRBid.Item("ReferenceNumber").ToString.Trim
                    .Item("ShipperName") = objDRBid.Item("OriginName").ToString.Trim
                    .Item("ShipperStreet") = objDRBid.Item("OriginStreet").ToString.Trim
                    .Item("ShipperCity") = objDRBid.Item("OriginCity").ToString.Trim
                    .Item("ShipperState") = objDRBid.Item("OriginState").ToString.Trim
                    .Item("ShipperCountry") = objDRBid.Item("OriginCountry").ToString.Trim
                    .Item("ShipperZip") = objDRBid.Item("OriginZip").ToString.Trim
                    .Item("ShipperAirportCode") = objDRBid.Item("OriginAirportCode").ToString.Trim
                    .Item("ConsigneeName") = objDRBid.Item("DestinationName").ToString.Trim
                    .Item("ConsigneeStreet") = objDRBid.Item("DestinationStreet").ToString.Trim
                    .Item("ConsigneeCity") = objDRBid.Item("DestinationCity").ToString.Trim
                    .Item("ConsigneeState") = objDRBid.Item("DestinationState").ToString.Trim
                    .Item("ConsigneeCountry") = objDRBid.Item("DestinationCountry").ToString.Trim
                    .Item("ConsigneeZip") = objDRBid.Item("DestinationZip").ToString.Trim
                    .Item("ConsigneeAirportCode") = objDRBid.Item("DestinationAirportCode").ToString.Trim
                    .Item("PickupRequestedDateTimeBegin") = objDRBid.Item("PickupRequestedDateTimeBegin")
                    .Item("PickupRequestedDateTimeBeginInt") = objDRBid.Item("PickupRequestedDateTimeBeginInt")
                    .Item("PickupRequestedDateTimeBeginTime") = objDRBid.Item("PickupRequestedDateTimeBeginTime")
                    .Item("PickupRequestedDateTimeEnd") = objDRBid.Item("PickupRequestedDateTimeEnd")
                    .Item("PickupRequestedDateTimeEndInt") = objDRBid.Item("PickupRequestedDateTimeEndInt")
                    .Item("PickupRequestedDateTimeEndTime") = objDRBid.Item("PickupRequestedDateTimeEndTime")
                    .Item("DropoffRequestedDateTimeBegin") = objDRBid.Item("DropoffRequestedDateTimeBegin")
                    .Item("DropoffRequestedDateTimeBeginInt") = objDRBid.Item("DropoffRequestedDateTimeBeginInt")
                    .Item("DropoffRequestedDateTimeBeginTime") = objDRBid.Item("DropoffRequestedDateTimeBeginTime")
                    .Item("DropoffRequestedDateTimeEnd") = objDRBid.Item("DropoffRequestedDateTimeEnd")
                    .Item("DropoffRequestedDateTimeEndInt") = objDRBid.Item("DropoffRequestedDateTimeEndInt")
                    .Item("DropoffRequestedDateTimeEndTime") = objDRBid.Item("DropoffRequestedDateTimeEndTime")
                    .Item("Mileage") = objDRBid.Item("Mileage")
                    .Item("SpecialInstructions") = objDRBid.Item("Comments")
                End With
                ' The new item takes the current CustomerOrderID; if that is still 0, SaveQuote
                ' later replaces it along with the header.
                objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                With objDRQuoteItem
                    .Item("CustomerOrderID") = objDRQuote.Item("CustomerOrderID")
                    .Item("Pieces") = objDRBid.Item("Pieces")
                    .Item("Pallets") = objDRBid.Item("Pallets")
                    .Item("ActualWeight") = objDRBid.Item("ActualWeight")
                    .Item("DimWeight") = objDRBid.Item("DimWeight")
                    .Item("Cube") = objDRBid.Item("Cube")
                End With
                Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)

                SyncQuoteTotals()
                Return True
            Catch ex As Exception
                Throw (ex)
            End Try
        End Function
        ''' <summary>
        ''' Fills a new quote from one order of a load dataset: header columns are mapped from
        ''' LoadOrders, each item child becomes a quote item, and each non-deleted accessorial
        ''' contributes only its charge code. Rejected for quotes that already exist, and when the
        ''' order cannot be found or has no bill-to contact.
        ''' </summary>
        Public Function AddLoadOrderToQuote(ByVal objDSLoad As System.Data.DataSet, ByVal intLoadOrderScreenID As Integer) As Boolean
            Dim objDSOrderContact As System.Data.DataSet
            Dim objDRQuote As System.Data.DataRow
            Dim objDRLoadOrder As System.Data.DataRow
            Dim objDRLoadOrderItem As System.Data.DataRow
            Dim objDRLoadOrderAccessorial As System.Data.DataRow
            Dim objDRQuoteItem As System.Data.DataRow
            Dim objDRQuoteAccessorial As System.Data.DataRow
            Try
                If Me.AddNew = False Then
                    Throw New Exception("Orders can only be added to new quotes.")
                End If

                ' Find matches the value against the primary key of LoadOrders; it throws if the
                ' table has no key defined and returns Nothing when there is no match.
                objDRLoadOrder = objDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objDRLoadOrder Is Nothing Then
                    Throw New Exception("Could not find order row in underlying data set.")
                End If
                If clsStringFunctions.Nz(objDRLoadOrder.Item("BillToContactID"), 0) = 0 Then
                    Throw New Exception("Could not determine bill to party.")
                End If

                objDRQuote = Me.QuoteDataRow

                With objDRQuote
                    ' SystemOfMeasurement comes from the first row of the load dataset's first
                    ' table rather than from the order row.
                    .Item("SystemOfMeasurement") = objDSLoad.Tables(0).Rows(0).Item("SystemOfMeasurement")
                    'Begin Mapped columns from LoadOrders to CustomerOrders
                    .Item("CustomerOrderStatusID") = clsTFEnums.CustomerOrderStatusID.New
                    .Item("EquipmentTypeID") = objDRLoadOrder.Item("EquipmentTypeID")
                    ' LoadID is reset to 0 while LoadOrderID keeps the link to the source order.
                    .Item("LoadID") = 0
                    .Item("LoadOrderID") = objDRLoadOrder.Item("LoadOrderID")
                    .Item("OrderContactID") = objDRLoadOrder.Item("OrderContactID")
                    .Item("ParentOrderContactID") = objDRLoadOrder.Item("ParentOrderContactID")
                    .Item("OrderNumber") = objDRLoadOrder.Item("OrderNumber")
                    .Item("OrderType") = objDRLoadOrder.Item("OrderType")
                    .Item("ReferenceNumber") = objDRLoadOrder.Item("ReferenceNumber")
                    .Item("OrderContactPersonName") = objDRLoadOrder.Item("OrderContactPersonName")
                    .Item("OrderContactPersonPhone") = objDRLoadOrder.Item("OrderContactPersonPhone")
                    .Item("OrderContactPersonFax") = objDRLoadOrder.Item("OrderContactPersonFax")
                    .Item("ShipperContactID") = objDRLoadOrder.Item("PickupRequestedContactID")
                    .Item("ParentShipperContactID") = objDRLoadOrder.Item("ParentPickupRequestedContactID")
                    .Item("ShipperName") = objDRLoadOrder.Item("PickupRequestedName")
                    .Item("ShipperStreet") = objDRLoadOrder.Item("PickupRequestedStreet")
                    .Item("ShipperCity") = objDRLoadOrder.Item("PickupRequestedCity")
                    .Item("ShipperState") = objDRLoadOrder.Item("PickupRequestedState")
                    .Item("ShipperZip") = objDRLoadOrder.Item("PickupRequestedZip")
                    .Item("ShipperCountry") = objDRLoadOrder.Item("PickupRequestedCountry")
                    .Item("ShipperAirportCode") = objDRLoadOrder.Item("PickupRequestedAirportCode")
                    .Item("ShipperContactPersonName") = objDRLoadOrder.Item("PickupRequestedContactPersonName")
                    .Item("ShipperContactPersonPhone") = objDRLoadOrder.Item("PickupRequestedContactPersonPhone")
                    .Item("ShipperContactPersonFax") = objDRLoadOrder.Item("PickupRequestedContactPersonFax")
                    .Item("ParentConsigneeContactID") = objDRLoadOrder.Item("ParentDropoffRequestedContactID")
                    .Item("ConsigneeContactID") = objDRLoadOrder.Item("DropoffRequestedContactID")
                    .Item("ConsigneeName") = objDRLoadOrder.Item("DropoffRequestedName")
                    .Item("ConsigneeStreet") = objDRLoadOrder.Item("DropoffRequestedStreet")
                    .Item("ConsigneeCity") = objDRLoadOrder.Item("DropoffRequestedCity")
                    .Item("ConsigneeState") = objDRLoadOrder.Item("DropoffRequestedState")
                    .Item("ConsigneeZip") = objDRLoadOrder.Item("DropoffRequestedZip")
                    .Item("ConsigneeCountry") = objDRLoadOrder.Item("DropoffRequestedCountry")
                    .Item("ConsigneeAirportCode") = objDRLoadOrder.Item("DropoffRequestedAirportCode")
                    .Item("ConsigneeContactPersonName") = objDRLoadOrder.Item("DropoffRequestedContactPersonName")
                    .Item("ConsigneeContactPersonPhone") = objDRLoadOrder.Item("DropoffRequestedContactPersonPhone")
                    .Item("ConsigneeContactPersonFax") = objDRLoadOrder.Item("DropoffRequestedContactPersonFax")
                    .Item("PickupRequestedDateTime") = objDRLoadOrder.Item("PickupRequestedDateTime")
                    .Item("PickupRequestedDateTimeBegin") = objDRLoadOrder.Item("PickupRequestedDateTimeBegin")
                    .Item("PickupRequestedDateTimeBeginInt") = objDRLoadOrder.Item("PickupRequestedDateTimeBeginInt")
                    .Item("PickupRequestedDateTimeBeginTime") = objDRLoadOrder.Item("PickupRequestedDateTimeBeginTime")
                    .Item("PickupRequestedDateTimeEnd") = objDRLoadOrder.Item("PickupRequestedDateTimeEnd")
                    .Item("PickupRequestedDateTimeEndInt") = objDRLoadOrder.Item("PickupRequestedDateTimeEndInt")
                    .Item("PickupRequestedDateTimeEndTime") = objDRLoadOrder.Item("PickupRequestedDateTimeEndTime")
                    .Item("DropoffRequestedDateTime") = objDRLoadOrder.Item("DropoffRequestedDateTime")
                    .Item("DropoffRequestedDateTimeBegin") = objDRLoadOrder.Item("DropoffRequestedDateTimeBegin")
                    .Item("DropoffRequestedDateTimeBeginInt") = objDRLoadOrder.Item("DropoffRequestedDateTimeBeginInt")
                    .Item("DropoffRequestedDateTimeBeginTime") = objDRLoadOrder.Item("DropoffRequestedDateTimeBeginTime")
                    .Item("DropoffRequestedDateTimeEnd") = objDRLoadOrder.Item("DropoffRequestedDateTimeEnd")
                    .Item("DropoffRequestedDateTimeEndInt") = objDRLoadOrder.Item("DropoffRequestedDateTimeEndInt")
                    .Item("DropoffRequestedDateTimeEndTime") = objDRLoadOrder.Item("DropoffRequestedDateTimeEndTime")
                    ' Totals are copied, but SyncQuoteTotals at the end recomputes all of them
                    ' except TotalLength, which survives whenever the copied value is nonzero.
                    .Item("TotalPallets") = objDRLoadOrder.Item("TotalPallets")
                    .Item("TotalPieces") = objDRLoadOrder.Item("TotalPieces")
                    .Item("TotalActualWeight") = objDRLoadOrder.Item("TotalActualWeight")
                    .Item("TotalDimWeight") = objDRLoadOrder.Item("TotalDimWeight")
                    .Item("TotalCube") = objDRLoadOrder.Item("TotalCube")
                    .Item("TotalLength") = objDRLoadOrder.Item("TotalLength")
                    .Item("Mileage") = objDRLoadOrder.Item("Mileage")
                    .Item("IsHazMat") = objDRLoadOrder.Item("IsHazMat")
                    .Item("SpecialInstructions") = objDRLoadOrder.Item("SpecialInstructions")
                    .Item("MethodOfPayment") = objDRLoadOrder.Item("MethodOfPayment")
                    .Item("BillToContactID") = objDRLoadOrder.Item("BillToContactID")
                    .Item("BillToName") = objDRLoadOrder.Item("BillToName")
                    .Item("BillToStreet") = objDRLoadOrder.Item("BillToStreet")
                    .Item("BillToCity") = objDRLoadOrder.Item("BillToCity")
                    .Item("BillToState") = objDRLoadOrder.Item("BillToState")
                    .Item("BillToZip") = objDRLoadOrder.Item("BillToZip")
                    .Item("BillToCountry") = objDRLoadOrder.Item("BillToCountry")
                    .Item("BillToAttention") = objDRLoadOrder.Item("BillToAttention")
                    .Item("BillToPhone") = objDRLoadOrder.Item("BillToPhone")
                    .Item("BillToFax") = objDRLoadOrder.Item("BillToFax")
                    .Item("BillToEmail") = objDRLoadOrder.Item("BillToEmail")
                    .Item("CODAmount") = objDRLoadOrder.Item("CODAmount")
                    .Item("CODRemitToName") = objDRLoadOrder.Item("CODRemitToName")
                    .Item("CODRemitToStreet") = objDRLoadOrder.Item("CODRemitToStreet")
                    .Item("CODRemitToState") = objDRLoadOrder.Item("CODRemitToState")
                    .Item("CODRemitToZip") = objDRLoadOrder.Item("CODRemitToZip")
                    .Item("CODRemitToCountry") = objDRLoadOrder.Item("CODRemitToCountry")
                    .Item("CODRemitToCity") = objDRLoadOrder.Item("CODRemitToCity")
                    .Item("CODPaymentType") = objDRLoadOrder.Item("CODPaymentType")
                    .Item("CODPaidBy") = objDRLoadOrder.Item("CODPaidBy")
                    'End Mapped columns from LoadOrders to CustomerOrders
                End With

                ' Items follow the LoadOrdersToLoadOrderItems relation, so only children of the
                ' found order are copied; each takes the quote's current CustomerOrderID and keeps
                ' its LoadOrderItemID.
                For Each objDRLoadOrderItem In objDRLoadOrder.GetChildRows("LoadOrdersToLoadOrderItems")
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = objDRQuote.Item("CustomerOrderID")
                        .Item("LoadOrderItemID") = objDRLoadOrderItem.Item("LoadOrderItemID")
                        .Item("ItemCode") = objDRLoadOrderItem.Item("ItemCode")
                        .Item("ItemDescription") = objDRLoadOrderItem.Item("ItemDescription")
                        .Item("FreightClass") = objDRLoadOrderItem.Item("FreightClass")
                        .Item("Pieces") = objDRLoadOrderItem.Item("Pieces")
                        .Item("Pallets") = objDRLoadOrderItem.Item("Pallets")
                        .Item("Length") = objDRLoadOrderItem.Item("Length")
                        .Item("Width") = objDRLoadOrderItem.Item("Width")
                        .Item("Height") = objDRLoadOrderItem.Item("Height")
                        .Item("ActualWeight") = objDRLoadOrderItem.Item("ActualWeight")
                        .Item("DimWeight") = objDRLoadOrderItem.Item("DimWeight")
                        .Item("Cube") = objDRLoadOrderItem.Item("Cube")
                        .Item("PackageType") = objDRLoadOrderItem.Item("PackageType")
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                Next

                For Each objDRLoadOrderAccessorial In objDRLoadOrder.GetChildRows("LoadOrdersToLoadOrderAccessorials")
                    If objDRLoadOrderAccessorial.RowState <> DataRowState.Deleted Then
                        objDRQuoteAccessorial = Me.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                        With objDRQuoteAccessorial
                            .Item("ChargeCode") = objDRLoadOrderAccessorial.Item("ChargeCode")
                        End With
                        Me.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(objDRQuoteAccessorial)
                    End If
                Next

                ' Recomputes totals from the items just added, replacing the copied ones.
                SyncQuoteTotals()

                Return True
            Catch ex As Exception
                Throw (ex)
            Finally
                objDRQuote = Nothing
                objDRLoadOrder = Nothing
                objDRLoadOrderItem = Nothing
                If objDSOrderContact IsNot Nothing Then
                    objDSOrderContact.Dispose()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Turns a stored web quote into quote data: the bill-to contact also becomes the Requested
        ''' By contact, origin, destination and pickup window are copied, up to five item rows are
        ''' created, the bill-to contact fills the shipper or consignee depending on payment method,
        ''' and accessorial codes become accessorial rows. Throws when the web quote or bill-to
        ''' contact is missing.
        ''' </summary>
        Public Function CreateQuoteFromWebQuote(ByVal intWebQuoteID As Integer) As Boolean
            Dim objIWebUsers As IWebUsers
            Dim objDSWebQuote As System.Data.DataSet
            Dim objDRWebQuote As System.Data.DataRow
            Dim objDSContact As System.Data.DataSet
            Dim objDRContact As System.Data.DataRow
            Dim lngLoadTypeID As Integer
            Dim lngBillAsContactID As Integer
            Dim lngContactID As Integer
            Dim strContactCode As String
            Dim strContactName As String
            Dim objDRQuote As System.Data.DataRow
            Dim objDRQuoteItem As System.Data.DataRow
            Dim strDimensions() As String
            Dim strAccessorials() As String
            Dim i As Integer
            Try
                objIWebUsers = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IWebUsers,BridaLin"))
                Dim objIContacts As IContacts = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

                objDSWebQuote = objIWebUsers.GetWebQuote(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, intWebQuoteID, mobjUserInfo.UserName)
                If objDSWebQuote.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Web quote could not be found in underlying dataset.")
                End If
                objDRWebQuote = objDSWebQuote.Tables(0).Rows(0)

                ' Convert.ToInt32 throws on DBNull, so the web quote must carry LoadTypeID,
                ' BillAsContactID and BillToContactID values.
                lngLoadTypeID = Convert.ToInt32(objDRWebQuote.Item("LoadTypeID"))
                lngBillAsContactID = Convert.ToInt32(objDRWebQuote.Item("BillAsContactID"))
                Dim lngBillToContactID As Integer = Convert.ToInt32(objDRWebQuote.Item("BillToContactID"))

                objDSContact = objIContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, lngBillToContactID, False)
                If objDSContact.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Bill to contact not found")
                End If

                objDRContact = objDSContact.Tables("Contacts").Rows(0)
                lngContactID = objDRContact.Item("ContactID")
                strContactCode = objDRContact.Item("ContactCode")
                strContactName = objDRContact.Item("ContactName")


                objDRQuote = Me.QuoteDataRow
                With objDRQuote
                    .Item("OrderContactID") = lngContactID
                    .Item("OrderContactCode") = strContactCode
                    .Item("OrderContactName") = strContactName
                    .Item("ShipperZip") = objDRWebQuote.Item("OriginZip")
                    .Item("ShipperAirportCode") = objDRWebQuote.Item("OriginAirportCode")
                    .Item("ConsigneeZip") = objDRWebQuote.Item("DestinationZip")
                    .Item("ConsigneeAirportCode") = objDRWebQuote.Item("DestinationAirportCode")
                    ' The single PickupOrDropoffDate fills both begin and end of the pickup
                    ' window, in date and integer form.
                    .Item("PickupRequestedDateTimeBegin") = objDRWebQuote.Item("PickupOrDropoffDate")
                    .Item("PickupRequestedDateTimeEnd") = objDRWebQuote.Item("PickupOrDropoffDate")
                    .Item("PickupRequestedDateTimeBeginInt") = objDRWebQuote.Item("PickupOrDropoffDateInt")
                    .Item("PickupRequestedDateTimeEndInt") = objDRWebQuote.Item("PickupOrDropoffDateInt")
                    .Item("ShipperCity") = objDRWebQuote.Item("OriginCity")
                    .Item("ShipperState") = objDRWebQuote.Item("OriginState")
                    .Item("ShipperCountry") = objDRWebQuote.Item("OriginCountry")
                    .Item("ConsigneeCity") = objDRWebQuote.Item("DestinationCity")
                    .Item("ConsigneeState") = objDRWebQuote.Item("DestinationState")
                    .Item("ConsigneeCountry") = objDRWebQuote.Item("DestinationCountry")
                End With

                'items
                If clsStringFunctions.Nz(objDRWebQuote.Item("Item1FreightClass"), 0) <> 0 Or _
                    clsStringFunctions.Nz(objDRWebQuote.Item("Item1ActualWeight"), 0) <> 0 Then
                    ' Item slot 1 of 5: a slot produces a row only if its freight class or actual
                    ' weight is nonzero, so a slot with only a quantity is ignored. Every row is a
                    ' Pallet item whose Pallets value is the slot quantity.
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = Me.QuoteDataRow.Item("CustomerOrderID")
                        .Item("FreightClass") = clsStringFunctions.Nz(objDRWebQuote.Item("Item1FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("Pallets") = clsStringFunctions.Nz(objDRWebQuote.Item("Item1Quantity"), 0)
                        ' Dimensions are split on a lowercase x, so 48x40x60 gives length 48,
                        ' width 40 and height 60. Any other number of parts, such as 48X40X60 or
                        ' 48x40, leaves the three columns unset, and a part that is not a whole
                        ' number makes Convert.ToInt32 throw.
                        strDimensions = objDRWebQuote.Item("Item1Dimensions").ToString.Split("x"c)
                        If strDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(strDimensions(0))
                            .Item("Width") = Convert.ToInt32(strDimensions(1))
                            .Item("Height") = Convert.ToInt32(strDimensions(2))
                        End If
                        .Item("ActualWeight") = clsStringFunctions.Nz(objDRWebQuote.Item("Item1ActualWeight"), 0)
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                End If

                ' Slots 2 to 5 repeat slot 1 with their own column names; an empty slot in between
                ' is skipped, so rows follow slot order.
                If clsStringFunctions.Nz(objDRWebQuote.Item("Item2FreightClass"), 0) <> 0 Or _
                    clsStringFunctions.Nz(objDRWebQuote.Item("Item2ActualWeight"), 0) <> 0 Then
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = Me.QuoteDataRow.Item("CustomerOrderID")
                        .Item("FreightClass") = clsStringFunctions.Nz(objDRWebQuote.Item("Item2FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("Pallets") = clsStringFunctions.Nz(objDRWebQuote.Item("Item2Quantity"), 0)
                        strDimensions = objDRWebQuote.Item("Item2Dimensions").ToString.Split("x"c)
                        If strDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(strDimensions(0))
                            .Item("Width") = Convert.ToInt32(strDimensions(1))
                            .Item("Height") = Convert.ToInt32(strDimensions(2))
                        End If
                        .Item("ActualWeight") = clsStringFunctions.Nz(objDRWebQuote.Item("Item2ActualWeight"), 0)
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                End If

                If clsStringFunctions.Nz(objDRWebQuote.Item("Item3FreightClass"), 0) <> 0 Or _
                    clsStringFunctions.Nz(objDRWebQuote.Item("Item3ActualWeight"), 0) <> 0 Then
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = Me.QuoteDataRow.Item("CustomerOrderID")
                        .Item("FreightClass") = clsStringFunctions.Nz(objDRWebQuote.Item("Item3FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("Pallets") = clsStringFunctions.Nz(objDRWebQuote.Item("Item3Quantity"), 0)
                        strDimensions = objDRWebQuote.Item("Item3Dimensions").ToString.Split("x"c)
                        If strDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(strDimensions(0))
                            .Item("Width") = Convert.ToInt32(strDimensions(1))
                            .Item("Height") = Convert.ToInt32(strDimensions(2))
                        End If
                        .Item("ActualWeight") = clsStringFunctions.Nz(objDRWebQuote.Item("Item3ActualWeight"), 0)
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                End If

                If clsStringFunctions.Nz(objDRWebQuote.Item("Item4FreightClass"), 0) <> 0 Or _
                    clsStringFunctions.Nz(objDRWebQuote.Item("Item4ActualWeight"), 0) <> 0 Then
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = Me.QuoteDataRow.Item("CustomerOrderID")
                        .Item("FreightClass") = clsStringFunctions.Nz(objDRWebQuote.Item("Item4FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("Pallets") = clsStringFunctions.Nz(objDRWebQuote.Item("Item4Quantity"), 0)
                        strDimensions = objDRWebQuote.Item("Item4Dimensions").ToString.Split("x"c)
                        If strDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(strDimensions(0))
                            .Item("Width") = Convert.ToInt32(strDimensions(1))
                            .Item("Height") = Convert.ToInt32(strDimensions(2))
                        End If
                        .Item("ActualWeight") = clsStringFunctions.Nz(objDRWebQuote.Item("Item4ActualWeight"), 0)
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                End If

                If clsStringFunctions.Nz(objDRWebQuote.Item("Item5FreightClass"), 0) <> 0 Or _
                    clsStringFunctions.Nz(objDRWebQuote.Item("Item5ActualWeight"), 0) <> 0 Then
                    objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                    With objDRQuoteItem
                        .Item("CustomerOrderID") = Me.QuoteDataRow.Item("CustomerOrderID")
                        .Item("FreightClass") = clsStringFunctions.Nz(objDRWebQuote.Item("Item5FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("Pallets") = clsStringFunctions.Nz(objDRWebQuote.Item("Item5Quantity"), 0)
                        strDimensions = objDRWebQuote.Item("Item5Dimensions").ToString.Split("x"c)
                        If strDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(strDimensions(0))
                            .Item("Width") = Convert.ToInt32(strDimensions(1))
                            .Item("Height") = Convert.ToInt32(strDimensions(2))
                        End If
                        .Item("ActualWeight") = clsStringFunctions.Nz(objDRWebQuote.Item("Item5ActualWeight"), 0)
                    End With
                    Me.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(objDRQuoteItem)
                End If

                ' The bill-to contact is set after the items. With PPD it also becomes the shipper
                ' and with COL the consignee, but only where that contact is still null or 0; any
                ' other payment method leaves both alone.
                Me.QuoteDataRow.Item("BillToContactID") = lngBillToContactID
                Me.QuoteDataRow.Item("MethodOfPayment") = clsStringFunctions.Nz(objDRWebQuote.Item("MethodOfPayment"))
                If Me.QuoteDataRow.Item("MethodOfPayment").ToString = "PPD" Then
                    If clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperContactID"), 0) = 0 Then
                        Me.QuoteDataRow.Item("ShipperContactID") = lngBillToContactID
                    End If
                ElseIf Me.QuoteDataRow.Item("MethodOfPayment").ToString = "COL" Then
                    If clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeContactID"), 0) = 0 Then
                        Me.QuoteDataRow.Item("ConsigneeContactID") = lngBillToContactID
                    End If
                End If

                ' Codes are comma separated and blank entries are skipped; each is stored trimmed,
                ' for example "A, B" stores "A" and "B".
                strAccessorials = objDRWebQuote.Item("AccessorialCodes").ToString.Split(","c)
                For i = 0 To strAccessorials.Length - 1
                    If strAccessorials(i).Trim <> "" Then
                        objDRQuoteItem = Me.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                        objDRQuoteItem("ChargeCode") = strAccessorials(i).Trim
                        Me.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(objDRQuoteItem)
                    End If
                Next i

                ' Totals are derived from the item rows just added.
                SyncQuoteTotals()

                Return True
            Catch ex As Exception
                Throw (ex)
            Finally
                objIWebUsers = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Builds a time-stamped label MMdd-HHmm from the local clock, prefixed with the first
        ''' character of OrderContactCode when there is one. Example: code ABC in month 3, day 5, at
        ''' 14:07 gives A0305-1407; a blank code gives 0305-1407. The label is only returned;
        ''' nothing is written to the quote.
        ''' </summary>
        Public Function GenerateQuoteNumber() As String
            If clsStringFunctions.Nz(Me.QuoteDataRow.Item("OrderContactCode")) = "" Then
                Return Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c) 'calculate quote number
            Else
                Return clsStringFunctions.Nz(Me.QuoteDataRow.Item("OrderContactCode")).Substring(0, 1) & Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c) 'calculate quote number
            End If
        End Function
        ''' <summary>
        ''' Accepts a stored bid by reshaping it into the contact-service row and charges table that
        ''' the other AssignCarrier overload takes, then delegating. The bid must exist and name
        ''' both a carrier and a carrier service.
        ''' </summary>
        Public Function AssignCarrier(ByVal intBidID As Integer, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
            'This function assigns a carrier to a quote by accepting a bid
            Dim objDSBid As System.Data.DataSet
            Dim objDRContactService As System.Data.DataRow
            Dim objDSBidToAccept As System.Data.DataSet
            Dim objDRBidToAccept As System.Data.DataRow
            Dim objDRBid As System.Data.DataRow

            Try
                objDSBidToAccept = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids).GetBid(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, intBidID)
                If objDSBidToAccept.Tables("Bids").Rows.Count = 0 Then
                    Throw New Exception("Could not find specified bid in database.")
                End If
                objDRBidToAccept = objDSBidToAccept.Tables("Bids").Rows(0)

                If clsStringFunctions.Nz(objDRBidToAccept.Item("AgentContactID"), 0) = 0 Then
                    Throw New Exception("No carrier specified on the selected bid.")
                End If

                If objDRBidToAccept.Item("AgentContactServiceID") = 0 Then
                    Throw New Exception("No carrier service type specified on the selected bid.")
                End If

                ' Built by hand with the columns the other overload reads. The row carries the
                ' bid's id, so that overload will not create another bid, and
                ' CustomerRateProfileID 0, so the quote's existing charges are left in place.
                objDSBid = New System.Data.DataSet("ShipmentContactServicesSet")
                objDSBid.Tables.Add(New System.Data.DataTable("ShipmentContactServices"))
                With objDSBid.Tables("ShipmentContactServices")
                    .Columns.Add(New System.Data.DataColumn("CustomerRateProfileID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ClientRateProfileID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ContactID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ContactServiceID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ServiceDescription", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("BidID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("BidStatus", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("ServiceModeID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ServiceGuideTransitDays", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("ServiceGuideOriginIsDirect", Type.GetType("System.Boolean")))
                    .Columns.Add(New System.Data.DataColumn("ServiceGuideDestinationIsDirect", Type.GetType("System.Boolean")))
                    .Columns.Add(New System.Data.DataColumn("CarrierNetRate", Type.GetType("System.Decimal")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateBaseDescription", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateBaseUserName", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateBasePassword", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateBaseAccountNumber", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateBaseAccessKey", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("RateReferenceNumber", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierSCAC", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierName", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierServiceDescription", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateProfilePricingID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("SCACCode", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierURL", Type.GetType("System.String")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateProfileBillToContactID", Type.GetType("System.Int32")))
                    .Columns.Add(New System.Data.DataColumn("CarrierRateProfileMethodOfPayment", Type.GetType("System.String")))
                End With

                objDRContactService = objDSBid.Tables("ShipmentContactServices").NewRow
                With objDRContactService
                    .Item("CustomerRateProfileID") = 0
                    .Item("ClientRateProfileID") = 0
                    .Item("ContactID") = clsStringFunctions.Nz(objDRBidToAccept.Item("AgentContactID"), 0)
                    .Item("ContactServiceID") = clsStringFunctions.Nz(objDRBidToAccept.Item("AgentContactServiceID"), 0)
                    .Item("ServiceDescription") = clsStringFunctions.Nz(objDRBidToAccept.Item("AgentContactServiceDescription"))
                    .Item("BidID") = intBidID
                    .Item("BidStatus") = 0
                    .Item("ServiceModeID") = clsStringFunctions.Nz(objDRBidToAccept.Item("AgentContactServiceModeID"), 0)
                    .Item("ServiceGuideOriginIsDirect") = True
                    .Item("ServiceGuideDestinationIsDirect") = True
                    .Item("CarrierNetRate") = clsStringFunctions.Nz(objDRBidToAccept.Item("BidAmount"), 0)
                    .Item("CarrierRateProfileBillToContactID") = clsStringFunctions.Nz(objDRBidToAccept.Item("BillToContactID"), 0)
                    .Item("CarrierRateProfileMethodOfPayment") = objDRBidToAccept.Item("MethodOfPayment").ToString
                End With

                'Copy bid charges to shipment contact service charges
                With objDSBidToAccept.Tables("BidCharges")
                    ' Every bid charge is tagged Cost, the value the other overload uses for
                    ' carrier cost rows. The column is added to the fetched dataset, so Copy
                    ' carries it over with the rows.
                    .Columns.Add(New System.Data.DataColumn("ChargeOrCost"))
                    For Each objDRBid In .Rows
                        If objDRBid.RowState <> DataRowState.Deleted Then
                            objDRBid.Item("ChargeOrCost") = "Cost"
                        End If
                    Next
                End With
                ' Copy is needed because a DataTable can belong to only one DataSet; the copy is
                ' renamed to the table name the other overload looks up.
                objDSBid.Tables.Add(objDSBidToAccept.Tables("BidCharges").Copy)
                objDSBid.Tables("BidCharges").TableName = "ShipmentContactServiceCharges"

                ' The result, including False for an insurance warning, is passed straight back.
                Return AssignCarrier(objDRContactService, objDSBid, bOverrideInsuranceWarning, strWarnings)

            Catch ex As Exception
                Throw (ex)
            Finally
                objDRBid = Nothing
                objDSBidToAccept = Nothing
                objDSBid = Nothing
                objDRContactService = Nothing
                objDRBidToAccept = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Sets the carrier and cost on the quote from a selected service row. In order: resolve
        ''' carrier details, run the insurance check unless overridden, create and save a bid when
        ''' the row has none, write cost agent, cost amount and bid id to the header, and, when the
        ''' row names a customer rate profile, replace the quote's charges before resyncing totals.
        ''' Returns False only for an insurance warning.
        ''' </summary>
        Public Function AssignCarrier(ByVal objDRContactService As System.Data.DataRow, ByVal objDSContactServices As System.Data.DataSet, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
            'This function assigns a carrier to a quote by selecting a services
            'from a jump start component, rate guide table, etc.
            Dim objDSCarrier As System.Data.DataSet
            Dim objDTProfilePricingBillToAddress As System.Data.DataTable
            Dim objDRCarrier As System.Data.DataRow
            Dim intCarrierContactID As Integer
            Dim intCarrierServiceID As Integer
            Dim intBidID As Integer
            Dim strBidStatus As String
            Dim intTransitDays As Integer
            Dim strSCACCode As String
            Dim strContactName As String
            Dim strCarrierName As String
            Dim strServiceDescription As String
            Dim intRateProfilePricingID As Integer
            Dim strCarrierSCAC As String
            Dim strContactPersonName As String
            Dim strContactPersonPhone As String
            Dim strContactPersonFax As String
            Dim strCarrierRateProfileMethodOfPayment As String
            Dim intParentContactID As Integer
            Dim objDRCost As System.Data.DataRow
            Dim objDRCharge As System.Data.DataRow
            Dim objDRCharges() As System.Data.DataRow

            Dim objIRateProfiles As BridaLin.IRateProfiles
            Dim objDRCustomerRateProfile As System.Data.DataRow = Nothing
            Dim intCustomerRateProfileID As Integer
            Dim lngBidID As Integer = 0
            Dim objIMakeBids As IBids
            Dim objDRCustomerOrderCharge As System.Data.DataRow

            Try
                ' Missing values become 0 or an empty string through Nz, so an absent BidID is
                ' treated as no bid yet.
                With objDRContactService
                    intCarrierContactID = clsStringFunctions.Nz(.Item("ContactID"), 0)
                    intCarrierServiceID = clsStringFunctions.Nz(.Item("ContactServiceID"), 0)
                    intBidID = clsStringFunctions.Nz(.Item("BidID"), 0)
                    strBidStatus = clsStringFunctions.Nz(.Item("BidStatus"))
                    intTransitDays = clsStringFunctions.Nz(.Item("ServiceGuideTransitDays"), 0)
                    strCarrierSCAC = clsStringFunctions.Nz(.Item("CarrierSCAC"))
                    strCarrierName = clsStringFunctions.Nz(.Item("CarrierName"))
                    strServiceDescription = clsStringFunctions.Nz(.Item("CarrierServiceDescription"))
                    intRateProfilePricingID = clsStringFunctions.Nz(.Item("CarrierRateProfilePricingID"), 0)
                End With

                objDSCarrier = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, intCarrierContactID, CBool(IIf(strCarrierName = "", True, False)))
                If objDSCarrier.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Could not find selected carrier in database.")
                End If
                With objDSCarrier.Tables(0).Rows(0)
                    strSCACCode = clsStringFunctions.Nz(.Item("ContactCode"))
                    strContactName = clsStringFunctions.Nz(.Item("ContactName"))
                    strContactPersonName = clsStringFunctions.Nz(.Item("ContactPersonName"))
                    strContactPersonPhone = clsStringFunctions.Nz(.Item("ContactPersonPhone"))
                    strContactPersonFax = clsStringFunctions.Nz(.Item("ContactPersonFax"))
                    intParentContactID = clsStringFunctions.Nz(.Item("ParentContactID"), 0)
                    ' When the row has no carrier name, SCAC, name and service description come
                    ' from the contact: its ContactServices rows are searched for the selected
                    ' service id, falling back to DefaultServiceDescription when none matches or
                    ' the match is blank.
                    If strCarrierName = "" Then
                        strCarrierSCAC = clsStringFunctions.Nz(.Item("SCACCode"))
                        strCarrierName = clsStringFunctions.Nz(.Item("ContactName"))
                        strServiceDescription = ""

                        'loop through contact services to get the service description

                        For Each objDRCarrier In objDSCarrier.Tables("ContactServices").Rows
                            If objDRCarrier("ContactServiceID") = intCarrierServiceID Then
                                strServiceDescription = objDRCarrier("ServiceDescription").ToString
                                Exit For
                            End If
                        Next

                        'if no service description, just use default
                        If strServiceDescription = "" Then
                            strServiceDescription = clsStringFunctions.Nz(.Item("DefaultServiceDescription"))
                        End If
                    End If
                End With

                ' When CheckCarrierInsurance returns warnings, the method stops before changing
                ' the quote and the caller can try again with the override set; a failure without
                ' text becomes an exception.
                If bOverrideInsuranceWarning = False Then
                    If clsDataFunctions.CheckCarrierInsurance(objDSCarrier.Tables(0).Rows(0), strWarnings) = False Then
                        If strWarnings = "" Then
                            Throw New Exception("Carrier insurance check failed for an unknown reason.")
                        End If
                        Return False
                    End If
                End If

                'make a bid rec if one does not exist and user chose from a jump start component
                If intBidID = 0 Then
                    ' No bid yet: a new row is added to the Bids table of the dataset GetBid
                    ' returns for id -1, filled from the service row and from the header as it
                    ' stands now, including its current totals. The bid is then saved together
                    ' with the selected cost charges.
                    objIMakeBids = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
                    objDSCarrier = objIMakeBids.GetBid(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, -1)
                    objDRCarrier = objDSCarrier.Tables("Bids").NewRow
                    With objDRCarrier
                        .Item("BidID") = 0
                        .Item("CustomerOrderID") = Me.QuoteID
                        .Item("BidType") = "Bid"
                        .Item("BidStatus") = "Active"
                        .Item("AgentContactID") = intCarrierContactID
                        .Item("AgentContactServiceID") = intCarrierServiceID
                        .Item("AgentContactPersonName") = strContactPersonName
                        .Item("CarrierSCAC") = strCarrierSCAC
                        .Item("CarrierName") = strCarrierName
                        .Item("CarrierServiceDescription") = strServiceDescription
                        .Item("ReferenceNumber") = ""
                        .Item("BidAmount") = objDRContactService.Item("CarrierNetRate")
                        .Item("OriginName") = Me.QuoteDataRow.Item("ShipperName")
                        .Item("OriginStreet") = Me.QuoteDataRow.Item("ShipperStreet")
                        .Item("OriginCity") = Me.QuoteDataRow.Item("ShipperCity")
                        .Item("OriginState") = Me.QuoteDataRow.Item("ShipperState")
                        .Item("OriginZip") = Me.QuoteDataRow.Item("ShipperZip")
                        .Item("OriginCountry") = Me.QuoteDataRow.Item("ShipperCountry")
                        .Item("OriginAirportCode") = Me.QuoteDataRow.Item("ShipperAirportCode")
                        .Item("DestinationName") = Me.QuoteDataRow.Item("ConsigneeName")
                        .Item("DestinationStreet") = Me.QuoteDataRow.Item("ConsigneeStreet")
                        .Item("DestinationCity") = Me.QuoteDataRow.Item("ConsigneeCity")
                        .Item("DestinationState") = Me.QuoteDataRow.Item("ConsigneeState")
                        .Item("DestinationZip") = Me.QuoteDataRow.Item("ConsigneeZip")
                        .Item("DestinationCountry") = Me.QuoteDataRow.Item("ConsigneeCountry")
                        .Item("DestinationAirportCode") = Me.QuoteDataRow.Item("ConsigneeAirportCode")
                        .Item("Mileage") = Me.QuoteDataRow.Item("Mileage")
                        .Item("Pieces") = Me.QuoteDataRow.Item("TotalPieces")
                        .Item("Pallets") = Me.QuoteDataRow.Item("TotalPallets")
                        .Item("ActualWeight") = Me.QuoteDataRow.Item("TotalActualWeight")
                        .Item("DimWeight") = Me.QuoteDataRow.Item("TotalDimWeight")
                        .Item("Cube") = Me.QuoteDataRow.Item("TotalCube")
                        .Item("PickupRequestedDateTimeBeginInt") = Me.QuoteDataRow.Item("PickupRequestedDateTimeBeginInt")
                        .Item("PickupRequestedDateTimeBeginTime") = Me.QuoteDataRow.Item("PickupRequestedDateTimeBeginTime")
                        .Item("PickupRequestedDateTimeEndInt") = Me.QuoteDataRow.Item("PickupRequestedDateTimeEndInt")
                        .Item("PickupRequestedDateTimeEndTime") = Me.QuoteDataRow.Item("PickupRequestedDateTimeEndTime")
                        .Item("DropoffRequestedDateTimeBeginInt") = Me.QuoteDataRow.Item("DropoffRequestedDateTimeBeginInt")
                        .Item("DropoffRequestedDateTimeBeginTime") = Me.QuoteDataRow.Item("DropoffRequestedDateTimeBeginTime")
                        .Item("DropoffRequestedDateTimeEndInt") = Me.QuoteDataRow.Item("DropoffRequestedDateTimeEndInt")
                        .Item("DropoffRequestedDateTimeEndTime") = Me.QuoteDataRow.Item("DropoffRequestedDateTimeEndTime")
                        .Item("RateBaseDescription") = objDRContactService.Item("CarrierRateBaseDescription")
                        .Item("RateBaseUserName") = objDRContactService.Item("CarrierRateBaseUserName")
                        .Item("RateBasePassword") = objDRContactService.Item("CarrierRateBasePassword")
                        .Item("RateBaseAccountNumber") = objDRContactService.Item("CarrierRateBaseAccountNumber")
                        .Item("RateBaseAccessKey") = objDRContactService.Item("CarrierRateBaseAccessKey")
                        .Item("RateReferenceNumber") = objDRContactService.Item("RateReferenceNumber")
                        .Item("ServiceGuideTransitDays") = objDRContactService.Item("ServiceGuideTransitDays")
                        .Item("RateProfilePricingID") = intRateProfilePricingID

                        'get bill to for cost person and method of payment based on the profile pricing id
                        If intRateProfilePricingID <> 0 Then
                            ' Only for a service row with a rate profile pricing id: when the
                            ' bill-to lookup returns exactly one row, the bid takes the row's
                            ' method of payment and that bill-to address. A nonzero
                            ' MoveToBillToContactID then replaces the bill-to contact, sets method
                            ' 3P and switches the quote's load type to Brokerage.
                            If objIRateProfiles Is Nothing = True Then objIRateProfiles = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

                            objDTProfilePricingBillToAddress = objIRateProfiles.GetRateProfilePricingBillToAddress(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, intRateProfilePricingID, CType(objDRContactService.Item("CarrierRateProfileBillToContactID"), Integer), mobjUserInfo.UserName).Tables(0)
                            If objDTProfilePricingBillToAddress.Rows.Count = 1 Then
                                .Item("MethodOfPayment") = objDRContactService.Item("CarrierRateProfileMethodOfPayment")
                                .Item("BillToContactID") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToContactID")
                                .Item("BillToName") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToName")
                                .Item("BillToStreet") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToStreet")
                                .Item("BillToCity") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToCity")
                                .Item("BillToState") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToState")
                                .Item("BillToZip") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToZip")
                                .Item("BillToCountry") = objDTProfilePricingBillToAddress.Rows(0).Item("BillToCountry")

                                If clsStringFunctions.Nz(objDTProfilePricingBillToAddress.Rows(0).Item("MoveToBillToContactID"), 0) <> 0 Then
                                    .Item("BillToContactID") = objDTProfilePricingBillToAddress.Rows(0).Item("MoveToBillToContactID")
                                    .Item("MethodOfPayment") = "3P"
                                    'Meaning they requested an "Other" status
                                    Me.mobjDSQuote.Tables("CustomerOrders").Rows(0).Item("LoadTypeID") = clsTFEnums.LoadTypeID.Brokerage
                                End If
                            End If
                        End If

                        .Item("MessageReferenceID") = 0
                    End With
                    objDSCarrier.Tables("Bids").Rows.Add(objDRCarrier)

                    'add charges to the bid

                    objDRCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Cost' AND BidID = 0")
                    ' Only cost rows for this carrier and service that are not tied to a bid are
                    ' copied, so ShipmentContactServiceCharges must have AgentContactID,
                    ' AgentContactServiceID, ChargeOrCost and BidID columns for this Select. Each
                    ' copy gets BidID 0 so it is attached to the bid being created.
                    For Each objDRCost In objDRCharges
                        objDRCarrier = objDSCarrier.Tables("BidCharges").NewRow
                        With objDRCarrier
                            .Item("BidID") = 0 'cleared so it is directly assigned as a new charge to the bid
                            .Item("ChargeID") = objDRCost.Item("ChargeID")
                            .Item("ChargeCode") = objDRCost.Item("ChargeCode")
                            .Item("ChargeDescription") = objDRCost.Item("ChargeDescription")
                            .Item("ChargeUnits") = objDRCost.Item("ChargeUnits")
                            .Item("ChargeUnitQuantity") = objDRCost.Item("ChargeUnitQuantity")
                            .Item("UnitCharge") = objDRCost.Item("UnitCharge")
                            .Item("ChargeAmount") = objDRCost.Item("ChargeAmount")
                            .Item("ChargeComments") = objDRCost.Item("ChargeComments")
                        End With
                        objDSCarrier.Tables("BidCharges").Rows.Add(objDRCarrier)
                    Next

                    ' SaveBid returns the id of the new bid, kept so the header can point at it.
                    lngBidID = objIMakeBids.SaveBid(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, objDSCarrier, mobjUserInfo.UserName)
                End If

                ' The cost side of the header always reflects the chosen service; TotalCostAmount
                ' is the service's CarrierNetRate, or 0 when that is null.
                Me.QuoteDataRow.Item("CostAgentContactID") = intCarrierContactID
                Me.QuoteDataRow.Item("CostAgentContactServiceID") = intCarrierServiceID
                Me.QuoteDataRow.Item("TotalCostAmount") = clsStringFunctions.Nz(objDRContactService.Item("CarrierNetRate"), 0)
                ' lngBidID is nonzero only when a bid was created above; otherwise the header
                ' takes the bid id the service row already carried.
                If lngBidID = 0 Then
                    Me.QuoteDataRow.Item("BidID") = intBidID   'This is being set for a jump start (user chose from QR)
                Else
                    Me.QuoteDataRow.Item("BidID") = lngBidID 'This is being set for a user selecting from a jumpstart was chosen
                End If

                'get customer pricing profile information
                intCustomerRateProfileID = clsStringFunctions.Nz(objDRContactService.Item("CustomerRateProfileID"), 0)
                ' A positive customer rate profile id loads the profile, throwing if it is gone,
                ' and deletes every current charge row. Rows that came from the database stay in
                ' Deleted state and are collected by GetDeletedRecords on the next SaveQuote,
                ' while rows added since the last AcceptChanges disappear at once.
                If intCustomerRateProfileID > 0 Then
                    objIRateProfiles = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
                    objDSCarrier = objIRateProfiles.GetRateProfile(mRequestSettings, mobjUserInfo.CompanyID, 0, intCustomerRateProfileID, False)
                    If objDSCarrier.Tables(0).Rows.Count = 0 Then
                        Throw New Exception("Could not find customer pricing profile in underlying data table.")
                    End If
                    objDRCustomerRateProfile = objDSCarrier.Tables(0).Rows(0)

                    For Each objDRCarrier In mobjDSQuote.Tables("CustomerOrderCharges").Select()
                        objDRCarrier.Delete()
                    Next

                End If

                'load customer order charges from customer pricing profile
                If objDRCustomerRateProfile IsNot Nothing Then
                    ' The profile supplies the charge agent. Customer charges then come from rows
                    ' tagged Charge: for a new bid, those linked to this carrier and service
                    ' without a bid; for an existing bid, those carrying its id.
                    Me.QuoteDataRow.Item("ChargeAgentContactID") = clsStringFunctions.Nz(objDRCustomerRateProfile.Item("AgentContactID"), 0)
                    Me.QuoteDataRow.Item("ChargeAgentContactServiceID") = clsStringFunctions.Nz(objDRCustomerRateProfile.Item("AgentContactServiceID"), 0)
                    strCarrierRateProfileMethodOfPayment = clsStringFunctions.Nz(Me.QuoteDataRow.Item("MethodOfPayment"))
                    If intBidID = 0 Then
                        objDRCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Charge' AND BidID = 0")
                    Else
                        objDRCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("BidID = " & intBidID & " AND ChargeOrCost = 'Charge'")
                    End If

                    ' Select with no arguments returns only current rows, so charges already
                    ' deleted above are not visited again.
                    For Each objDRCarrier In mobjDSQuote.Tables("CustomerOrderCharges").Select()
                        objDRCarrier.Delete()
                    Next

                    For Each objDRCharge In objDRCharges
                        ' Each charge is a new row with key 0 and the quote's current ID;
                        ' SaveQuote assigns the real quote ID when that is still 0.
                        objDRCustomerOrderCharge = mobjDSQuote.Tables("CustomerOrderCharges").NewRow
                        With objDRCustomerOrderCharge
                            .Item("CustomerOrderChargeID") = 0
                            .Item("CustomerOrderID") = Me.QuoteID
                            .Item("ChargeID") = objDRCharge.Item("ChargeID")
                            .Item("ChargeCode") = objDRCharge.Item("ChargeCode")
                            .Item("ChargeUnits") = objDRCharge.Item("ChargeUnits")
                            .Item("ChargeUnitQuantity") = objDRCharge.Item("ChargeUnitQuantity")
                            .Item("UnitCharge") = objDRCharge.Item("UnitCharge")
                            .Item("ChargeAmount") = objDRCharge.Item("ChargeAmount")
                            .Item("ChargeComments") = objDRCharge.Item("ChargeComments")
                        End With
                        mobjDSQuote.Tables("CustomerOrderCharges").Rows.Add(objDRCustomerOrderCharge)
                    Next

                End If

                ' Recomputes TotalChargeAmount from the replaced charges along with the other
                ' totals.
                SyncQuoteTotals()

                Return True

            Catch ex As Exception
                Throw (ex)
            Finally
                objDRCarrier = Nothing
                objDRCustomerOrderCharge = Nothing
                If objDSCarrier IsNot Nothing Then
                    objDSCarrier.Dispose()
                End If
                If objDTProfilePricingBillToAddress IsNot Nothing Then
                    objDTProfilePricingBillToAddress.Dispose()
                End If
                objDRCost = Nothing
                objDRCharge = Nothing
                objDRCharges = Nothing
                objDRCustomerRateProfile = Nothing
                objIRateProfiles = Nothing
            End Try

        End Function
        Public Sub SetNewLoadObject(ByRef obj As clsLoad)
            mobjNewLoad = obj
        End Sub
        ''' <summary>
        ''' Writes the quote's current shipment details into the first row of a bid dataset and
        ''' returns True, recalculating totals first so the bid gets sums matching the items. The
        ''' row is changed in place; nothing is saved here.
        ''' </summary>
        Public Function UpdateBidValues(ByRef objDSBid As System.Data.DataSet) As Boolean
            Dim objDRBid As System.Data.DataRow
            Try
                SyncQuoteTotals()

                objDRBid = objDSBid.Tables("Bids").Rows(0)
                ' For the Brokerage load type the bid is billed to the charge agent contact, for
                ' any other load type to the quote's bill-to contact; null becomes 0 either way.
                If clsStringFunctions.Nz(Me.QuoteDataRow.Item("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.Brokerage Then
                    'this would be to another branch, or if only carrier specified
                    objDRBid.Item("BillToContactID") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ChargeAgentContactID"), 0)
                Else 'Standard
                    objDRBid.Item("BillToContactID") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("BillToContactID"), 0)
                End If
                objDRBid.Item("OriginAddress") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperAddress"))
                objDRBid.Item("OriginName") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperName"))
                objDRBid.Item("OriginStreet") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperStreet"))
                objDRBid.Item("OriginCity") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperCity"))
                objDRBid.Item("OriginState") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperState"))
                objDRBid.Item("OriginZip") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperZip"))
                objDRBid.Item("OriginCountry") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperCountry"))
                objDRBid.Item("OriginAirportCode") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ShipperAirportCode"))
                objDRBid.Item("DestinationAddress") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeAddress"))
                objDRBid.Item("DestinationName") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeName"))
                objDRBid.Item("DestinationStreet") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeStreet"))
                objDRBid.Item("DestinationCity") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeCity"))
                objDRBid.Item("DestinationState") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeState"))
                objDRBid.Item("DestinationZip") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeZip"))
                objDRBid.Item("DestinationCountry") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeCountry"))
                objDRBid.Item("DestinationAirportCode") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("ConsigneeAirportCode"))
                ' Null dates stay DBNull on the bid, while null integer dates and most times
                ' become 0; PickupRequestedDateTimeEndTime goes through Nz without an explicit
                ' default.
                objDRBid.Item("PickupRequestedDateTimeBegin") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeBegin"), DBNull.Value)
                objDRBid.Item("PickupRequestedDateTimeBeginInt") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeBeginInt"), 0)
                objDRBid.Item("PickupRequestedDateTimeBeginTime") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeBeginTime"), 0)
                objDRBid.Item("PickupRequestedDateTimeEnd") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeEnd"), DBNull.Value)
                objDRBid.Item("PickupRequestedDateTimeEndInt") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeEndInt"), 0)
                objDRBid.Item("PickupRequestedDateTimeEndTime") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("PickupRequestedDateTimeEndTime"))
                objDRBid.Item("DropoffRequestedDateTimeBegin") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeBegin"), DBNull.Value)
                objDRBid.Item("DropoffRequestedDateTimeBeginInt") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeBeginInt"), 0)
                objDRBid.Item("DropoffRequestedDateTimeBeginTime") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeBeginTime"), 0)
                objDRBid.Item("DropoffRequestedDateTimeEnd") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeEnd"), DBNull.Value)
                objDRBid.Item("DropoffRequestedDateTimeEndInt") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeEndInt"), 0)
                objDRBid.Item("DropoffRequestedDateTimeEndTime") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("DropoffRequestedDateTimeEndTime"), 0)
                ' Stops are always reported as 0, and the measures are copied from the header
                ' totals just resynced.
                objDRBid.Item("NumberOfStops") = 0
                objDRBid.Item("ActualWeight") = Me.QuoteDataRow.Item("TotalActualWeight")
                objDRBid.Item("DimWeight") = Me.QuoteDataRow.Item("TotalDimWeight")
                objDRBid.Item("Pieces") = Me.QuoteDataRow.Item("TotalPieces")
                objDRBid.Item("Pallets") = Me.QuoteDataRow.Item("TotalPallets")
                objDRBid.Item("Cube") = Me.QuoteDataRow.Item("TotalCube")
                objDRBid.Item("Mileage") = Me.QuoteDataRow.Item("Mileage")
                objDRBid.Item("Length") = Me.QuoteDataRow.Item("TotalLength")
                ' The fields below are filled only while the bid has no id, so an established bid
                ' keeps its comments, package, commodity and equipment text.
                If clsStringFunctions.Nz(objDRBid.Item("BidID"), 0) = 0 Then
                    'only do this when no bid has been established/created yet
                    objDRBid.Item("Comments") = Me.QuoteDataRow.Item("SpecialInstructions")
                    ' Package type and commodity come from the first item row only, and only when
                    ' at least one item row exists.
                    If mobjDSQuote.Tables("CustomerOrderItems").Rows.Count > 0 Then
                        'this is to make bid calcs for better match when actually getting quotes from
                        'web services
                        objDRBid.Item("PackageTypeDescription") = mobjDSQuote.Tables("CustomerOrderItems").Rows(0).Item("PackageType").ToString
                        objDRBid.Item("CommodityDescription") = mobjDSQuote.Tables("CustomerOrderItems").Rows(0).Item("ItemDescription").ToString
                    End If
                    objDRBid.Item("EquipmentRequirements") = clsStringFunctions.Nz(Me.QuoteDataRow.Item("EquipmentTypeDescription")).Trim
                End If
                objDRBid = Nothing
                Return True

            Catch ex As Exception
                Throw (ex)
            End Try
        End Function
    End Class
End Namespace
