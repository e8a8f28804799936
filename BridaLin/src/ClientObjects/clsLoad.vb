' Holds one freight load as a DataSet, together with client-side state: permission flags read from
' the user's policies, dictionaries of pending deletes, cached totals, screen IDs for new child
' records, and a write lock ID. Setting LoadID fetches the load through ILoads, or builds a new
' Loads row when the ID is 0, and passes the DataSet to SetLoadDataSet. SetLoadDataSet resets
' counters and delete dictionaries, hooks the table event handlers, decides read-only status, gets
' or adopts a write lock, recomputes totals and can accept changes. The write lock methods all go
' through ISystemUtilities, and a failed get or renew leaves the object read-only with no lock ID.
' Clone makes a deep copy by serialization and rewires its handlers.
Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects
Imports BridaLin.DataContracts

Namespace ClientObjects
<Serializable()>
Partial Public Class clsLoad
    Inherits clsClientObject
    Implements ICloneable

#Region "Class Level Variable Declarations"
    ''' <summary>
    ''' Comes from the user info in the constructor, is replaced by the load row's own SubscriberID
    ''' when an existing load is fetched, and is written back to the Loads row by the SubscriberID
    ''' setter.
    ''' </summary>
    Private mintSubscriberID As Integer
    ''' <summary>
    ''' This flag and the four after it are filled in the constructor from the user's policies. All
    ''' five stay False when no user info is supplied.
    ''' </summary>
    Public CanAssignCarrier As Boolean
    Public CanImportCustomerOrder As Boolean
    Public AllowRouteOrders As Boolean
    Public CanCreateLoadStops As Boolean
    Public CanEditLoadStops As Boolean
    ''' <summary>
    ''' When True, a new load (LoadID set to 0) gets its ID from ILoads.GetNewLoadID. When False,
    ''' the new row's LoadID stays 0.
    ''' </summary>
    Protected mbGenerateNewLoadID As Boolean
    ''' <summary>
    ''' Decides whether GetLoad returns the audit tables and whether their handlers are hooked. It
    ''' is also passed on to SyncLoadTotals and LoadSet_ResetChangedRecords.
    ''' </summary>
    Private mbIncludeAuditTables As Boolean
    ''' <summary>
    ''' Table 0 is read as the Loads table, with the load itself as row 0 (see LoadDataRow and
    ''' LoadID).
    ''' </summary>
    Private mobjDSLoad As DataSet
    'objects to handle deletes from the dataset 
    Private mcolDeleteLoadStops As IDictionary
    Private mcolDeleteLoadInvoices As IDictionary
    Private mcolDeleteLoadInvoiceCharges As IDictionary
    Private mcolDeleteLoadInvoiceSalesReps As IDictionary
    Private mcolDeleteLoadOrders As IDictionary
    ''' <summary>
    ''' SetLoadDataSet recreates or null-fills all ten delete dictionaries.
    ''' GetLoadOrderItemsDeleteArray reads this one's values as Integer IDs.
    ''' </summary>
    Public mcolDeleteLoadOrderItems As IDictionary
    Private mcolDeleteLoadStopOrders As IDictionary
    Private mcolDeleteLoadInvoiceCodes As IDictionary
    Private mcolDeleteLoadInvoiceAdjustments As IDictionary
    Private mcolDeleteAuditCharges As IDictionary
    ''' <summary>
    ''' Zero means no lock is held. Failed get or renew calls reset it to 0, and ReleaseWriteLock
    ''' clears it only when the lock is not set back to read-only.
    ''' </summary>
    Private mlngWriteLockID As Long
    ''' <summary>
    ''' Set from GetRowReadOnlyStatus for existing loads and forced True whenever a lock get or
    ''' renew fails.
    ''' </summary>
    Private mbIsReadOnly As Boolean
    Private mbAddNew As Boolean
    ''' <summary>
    ''' These totals are zeroed in SetLoadDataSet just before SyncLoadTotals runs.
    ''' </summary>
    Private mdecTotalCharges As Decimal
    Private mdecTotalCosts As Decimal
    Private mdecTotalClientQuotes As Decimal
    Private mdecChargesCount As Decimal
    Private mdecCostsCount As Decimal
    Private mdecTotalChargeBalance As Decimal
    Private mdecTotalCostBalance As Decimal
    ''' <summary>
    ''' Declared with upper bound 2, so it has three elements, indexes 0 to 2.
    ''' </summary>
    Private mintSaveAuditLoadReturnArray(2) As Integer
    Private mobjSourceQuote As clsQuote
    ''' <summary>
    ''' The five screen IDs for new child records are reset to 0 each time a DataSet is assigned.
    ''' </summary>
    Private mintNewLoadOrderScreenID As Integer
    Private mintNewPickupLoadStopScreenID As Integer
    Private mintNewDropoffLoadStopScreenID As Integer
    Private mintNewCostLoadInvoiceScreenID As Integer
    Private mintNewChargeLoadInvoiceScreenID As Integer
    Private mobjCurrentLoadInvoice As clsLoadInvoice
    ''' <summary>
    ''' Reset to 0 in the constructor and every time LoadID is set.
    ''' </summary>
    Private mintCurrentAuditScreenID As Integer
    Private mintAssignedCarrierBidID As Integer
#End Region

    ''' <summary>
    ''' Makes a deep copy by binary-serializing the whole object, including the DataSet, into memory
    ''' and reading it back. The class and everything it references must therefore be serializable.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim stream As New System.IO.MemoryStream()
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        formatter.Serialize(stream, Me)
        ' Serialize leaves the stream positioned at its end, so it must be rewound before
        ' Deserialize can read from the start.
        stream.Seek(0, IO.SeekOrigin.Begin)
        Dim objLoad As clsLoad = formatter.Deserialize(stream)

        'close streams
        stream.Close()

        ' A DataSet serializes its schema and data but not its event subscriptions, so the copy's
        ' tables must be hooked to the copy's own handlers.
        objLoad.AddEventHandlers()

        Return objLoad
    End Function

    Public ReadOnly Property CurrentLoadInvoice() As clsLoadInvoice
        Get
            Return mobjCurrentLoadInvoice
        End Get
    End Property
    Public Property CurrentAuditScreenID() As Integer
        Get
            Return mintCurrentAuditScreenID
        End Get
        Set(ByVal Value As Integer)
            mintCurrentAuditScreenID = Value
        End Set
    End Property
    Public ReadOnly Property LoadDataSet() As DataSet
        Get
            Return mobjDSLoad
        End Get
    End Property
    Public ReadOnly Property SourceQuote() As clsQuote
        Get
            Return mobjSourceQuote
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, instead of throwing, when there is no DataSet, no table or no row. The
    ''' SubscriberID setter relies on this before writing to the row.
    ''' </summary>
    Public ReadOnly Property LoadDataRow() As DataRow
        Get
            Try
                Return mobjDSLoad.Tables(0).Rows(0)
            Catch
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Scans every row of every table for a true Modified column, and Nz treats a null value as
    ''' False. Any exception, such as no DataSet or a table without a Modified column, ends the scan
    ''' and returns False.
    ''' </summary>
    Public ReadOnly Property IsLoadModified() As Boolean
        Get
            Dim objTable As DataTable
            Dim objRow As DataRow
            Try
                For Each objTable In mobjDSLoad.Tables
                    For Each objRow In objTable.Rows
                        If clsStringFunctions.Nz(objRow.Item("Modified"), False) Then
                            Return True
                        End If
                    Next
                Next
                Return False
            Catch ex As Exception
                Return False
            Finally
                If Not objTable Is Nothing Then
                    objTable.Dispose()
                End If
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Returns the field's array itself rather than a copy, so callers that change its elements
    ''' change the object's state.
    ''' </summary>
    Public ReadOnly Property SaveAuditLoadReturnArray() As Integer()
        Get
            Return mintSaveAuditLoadReturnArray
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return mbIsReadOnly
        End Get
    End Property
    Public Property AddNew() As Boolean
        Get
            Return mbAddNew
        End Get
        Set(ByVal Value As Boolean)
            mbAddNew = Value
        End Set
    End Property
    Public ReadOnly Property WriteLockID() As Long
        Get
            Return mlngWriteLockID
        End Get
    End Property
    Public Property NewLoadOrderScreenID() As Integer
        Get
            Return mintNewLoadOrderScreenID
        End Get
        Set(ByVal Value As Integer)
            mintNewLoadOrderScreenID = Value
        End Set
    End Property
    Public Property NewPickupLoadStopScreenID() As Integer
        Get
            Return mintNewPickupLoadStopScreenID
        End Get
        Set(ByVal Value As Integer)
            mintNewPickupLoadStopScreenID = Value
        End Set
    End Property
    Public Property NewDropoffLoadStopScreenID() As Integer
        Get
            Return mintNewDropoffLoadStopScreenID
        End Get
        Set(ByVal Value As Integer)
            mintNewDropoffLoadStopScreenID = Value
        End Set
    End Property
    Public Property NewChargeLoadInvoiceScreenID() As Integer
        Get
            Return mintNewChargeLoadInvoiceScreenID
        End Get
        Set(ByVal Value As Integer)
            mintNewChargeLoadInvoiceScreenID = Value
        End Set
    End Property
    Public Property NewCostLoadInvoiceScreenID() As Integer
        Get
            Return mintNewCostLoadInvoiceScreenID
        End Get
        Set(ByVal Value As Integer)
            mintNewCostLoadInvoiceScreenID = Value
        End Set
    End Property
    Public ReadOnly Property TotalCharges() As Decimal
        Get
            Return mdecTotalCharges
        End Get
    End Property
    Public ReadOnly Property TotalChargeBalance() As Decimal
        Get
            Return mdecTotalChargeBalance
        End Get
    End Property

    Public ReadOnly Property TotalCosts() As Decimal
        Get
            Return mdecTotalCosts
        End Get
    End Property

    Public ReadOnly Property TotalCostBalance() As Decimal
        Get
            Return mdecTotalCostBalance
        End Get
    End Property
    Public ReadOnly Property TotalClientQuotes() As Decimal
        Get
            Return mdecTotalClientQuotes
        End Get
    End Property
    Public ReadOnly Property ChargesCount() As Decimal
        Get
            Return mdecChargesCount
        End Get
    End Property

    Public ReadOnly Property CostsCount() As Decimal
        Get
            Return mdecCostsCount
        End Get
    End Property

    Public ReadOnly Property AssignedCarrierBidID() As Integer
        Get
            Return mintAssignedCarrierBidID
        End Get
    End Property

    ''' <summary>
    ''' No load data exists after construction. Set LoadID or call SetLoadDataSet before using the
    ''' data members.
    ''' </summary>
    Public Sub New(ByRef RequestSettings As IDictionary, ByRef objObjectActivator As clsObjectActivator, objUserInfo As clsUserInfo, ByVal bIncludeAuditTables As Boolean, Optional ByVal bGenerateNewLoadID As Boolean = True)
        MyBase.New(RequestSettings, objObjectActivator, objUserInfo)
        Dim objPolicy As clsPolicy

        Try
            mbIncludeAuditTables = bIncludeAuditTables
            mbGenerateNewLoadID = bGenerateNewLoadID
            mintCurrentAuditScreenID = 0
            ' Without user info, the subscriber is 0 and every permission flag is denied.
            If mobjUserInfo Is Nothing Then
                mintSubscriberID = 0
                Me.AllowRouteOrders = False
                Me.CanImportCustomerOrder = False
                Me.CanAssignCarrier = False
                Me.CanCreateLoadStops = False
                Me.CanEditLoadStops = False
            Else
                Me.mintSubscriberID = mobjUserInfo.SubscriberID
                ' Each named policy's Allow flag becomes one permission, while the "Load Stop"
                ' policy supplies separate create and edit rights.
                objPolicy = mobjUserInfo.GetPolicy("Allow route orders")
                Me.AllowRouteOrders = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Import Customer Order")
                Me.CanImportCustomerOrder = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                Me.CanAssignCarrier = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load Stop")
                Me.CanCreateLoadStops = objPolicy.CanCreate
                Me.CanEditLoadStops = objPolicy.CanEdit
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objPolicy = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The setter keeps the field and the Loads row in step. When no load is present, only the
    ''' field changes.
    ''' </summary>
    Public Property SubscriberID() As Integer
        Get
            Return mintSubscriberID
        End Get
        Set(value As Integer)
            mintSubscriberID = value
            If Me.LoadDataRow IsNot Nothing Then
                Me.LoadDataRow("SubscriberID") = mintSubscriberID
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter returns 0 whenever the DataSet, the row or the conversion fails, which is also
    ''' how an unloaded object looks.
    ''' </summary>
    Public Property LoadID() As Integer
        Get
            Try
                Return CInt(mobjDSLoad.Tables(0).Rows(0)("LoadID"))
            Catch
                Return 0
            End Try
        End Get
        Set(ByVal Value As Integer)
            Dim objLoads As ILoads
            Dim objContacts As IContacts
            Dim objDSLoad As DataSet
            Dim bAddNew As Boolean
            Dim objRow As DataRow
            Dim objContactDataTable As DataTable
            Dim bErrors As Boolean

            Try
                ' The setter replaces the whole load: it fetches data through ILoads and then
                ' hands it to SetLoadDataSet.
                objLoads = Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin"))
                objContacts = DirectCast(Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

                ' GetLoad is called even for 0. In that case the returned DataSet supplies the
                ' Loads table that the new row is added to below.
                objDSLoad = objLoads.GetLoad(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mintSubscriberID, Value, mbIncludeAuditTables)
                mintCurrentAuditScreenID = 0

                ' Zero means a new load: build a default row with this user's company, subscriber
                ' and measurement system.
                If Value = 0 Then
                    bAddNew = True
                    objRow = objDSLoad.Tables("Loads").NewRow
                    If mbGenerateNewLoadID Then
                        objRow.Item("LoadID") = objLoads.GetNewLoadID(Me.mRequestSettings)
                    Else
                        objRow.Item("LoadID") = 0
                    End If
                    objRow.Item("LoadTypeID") = 0
                    objRow.Item("CompanyID") = Me.mobjUserInfo.CompanyID
                    objRow.Item("SubscriberID") = Me.mintSubscriberID
                    objRow.Item("IsSubscriberLoad") = True
                    objRow.Item("IsAuditLoad") = False
                    objRow.Item("SystemOfMeasurement") = Me.mobjUserInfo.DefaultSystemOfMeasurement
                    ' The row is added to the table with LoadTypeID 0. LoadTypeID is then replaced
                    ' by the user's default and the status is set to Available.
                    objDSLoad.Tables("Loads").Rows.Add(objRow)
                    objRow.Item("LoadTypeID") = Me.mobjUserInfo.DefaultLoadTypeID
                    objRow.Item("LoadStatusID") = clsTFEnums.LoadStatusID.Available

                    ' Only for Dedicated loads whose preference has a BillAsContactID above 0. The
                    ' preference key is "K" followed by the type ID; for example, type 3 uses key
                    ' "K3". AndAlso skips that lookup for all other types.
                    If objRow.Item("LoadTypeID") = clsTFEnums.LoadTypeID.Dedicated AndAlso CType(Me.mobjUserInfo.LoadTypePreferences("K" & objRow.Item("LoadTypeID")), clsUserLoadTypePreference).BillAsContactID > 0 Then
                        objContactDataTable = objContacts.GetContact(Me.mRequestSettings, Me.mobjUserInfo.CompanyID, Me.mintSubscriberID, CType(Me.mobjUserInfo.LoadTypePreferences("K" & objRow.Item("LoadTypeID")), clsUserLoadTypePreference).BillAsContactID, False).Tables(0)
                        ' The default agent fields are copied only when the contact lookup returns
                        ' exactly one row. Otherwise they stay unset.
                        If objContactDataTable.Rows.Count = 1 Then
                            objRow.Item("DefaultAgentContactID") = clsStringFunctions.Nz(objContactDataTable.Rows(0).Item("ContactID"))
                            objRow.Item("DefaultAgentContactCode") = clsStringFunctions.Nz(objContactDataTable.Rows(0).Item("ContactCode"))
                            objRow.Item("DefaultAgentContactName") = clsStringFunctions.Nz(objContactDataTable.Rows(0).Item("ContactName"))
                        End If
                    End If
                Else
                    ' For an existing load, a missing Loads table or row becomes one generic
                    ' error. The subscriber is then taken from the row so later calls act for the
                    ' load's own subscriber.
                    bAddNew = False
                    bErrors = False
                    Try
                        objRow = objDSLoad.Tables("Loads").Rows(0)
                    Catch ex As Exception
                        bErrors = True
                    End Try
                    If objRow Is Nothing Then
                        bErrors = True
                    End If
                    If bErrors Then
                        Throw New Exception("Error retrieving load from database.")
                    End If
                    Me.mintSubscriberID = objRow.Item("SubscriberID")
                End If
                ' Passing lock ID 0 clears the delete dictionaries and, for an existing load,
                ' requests a fresh read-only write lock. Passing True makes the fetched data count
                ' as unchanged.
                SetLoadDataSet(objDSLoad, bAddNew, 0, True)

            Catch ex As Exception
                Throw ex
            Finally
                objLoads = Nothing
                objContacts = Nothing
                objRow = Nothing
                objDSLoad = Nothing
                objContactDataTable = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A lngWriteLockID of 0 starts a fresh editing session. A nonzero value adopts that lock and
    ''' keeps any pending deletes already recorded.
    ''' </summary>
    Public Sub SetLoadDataSet(ByRef objDSLoad As DataSet, ByVal bAddNew As Boolean, ByVal lngWriteLockID As Long, ByVal bResetChanges As Boolean, Optional ByVal bAddEventHandlers As Boolean = True)
        Try
            mbAddNew = bAddNew
            mintNewLoadOrderScreenID = 0
            mintNewPickupLoadStopScreenID = 0
            mintNewDropoffLoadStopScreenID = 0
            mintNewCostLoadInvoiceScreenID = 0
            mintNewChargeLoadInvoiceScreenID = 0
            ' Only in the fresh case are the pending deletes thrown away. The Else branch creates
            ' only the dictionaries that are still missing.
            If lngWriteLockID = 0 Then
                'initialize the delete collections 
                mcolDeleteLoadStops = New Hashtable
                mcolDeleteLoadInvoices = New Hashtable
                mcolDeleteLoadInvoiceCharges = New Hashtable
                mcolDeleteLoadInvoiceSalesReps = New Hashtable
                mcolDeleteLoadOrders = New Hashtable
                mcolDeleteLoadOrderItems = New Hashtable
                mcolDeleteLoadStopOrders = New Hashtable
                mcolDeleteLoadInvoiceCodes = New Hashtable
                mcolDeleteLoadInvoiceAdjustments = New Hashtable
                mcolDeleteAuditCharges = New Hashtable
            Else
                If mcolDeleteLoadStops Is Nothing Then
                    mcolDeleteLoadStops = New Hashtable
                End If
                If mcolDeleteLoadInvoices Is Nothing Then
                    mcolDeleteLoadInvoices = New Hashtable
                End If
                If mcolDeleteLoadInvoiceCharges Is Nothing Then
                    mcolDeleteLoadInvoiceCharges = New Hashtable
                End If
                If mcolDeleteLoadInvoiceSalesReps Is Nothing Then
                    mcolDeleteLoadInvoiceSalesReps = New Hashtable
                End If
                If mcolDeleteLoadOrders Is Nothing Then
                    mcolDeleteLoadOrders = New Hashtable
                End If
                If mcolDeleteLoadOrderItems Is Nothing Then
                    mcolDeleteLoadOrderItems = New Hashtable
                End If
                If mcolDeleteLoadStopOrders Is Nothing Then
                    mcolDeleteLoadStopOrders = New Hashtable
                End If
                If mcolDeleteLoadInvoiceCodes Is Nothing Then
                    mcolDeleteLoadInvoiceCodes = New Hashtable
                End If
                If mcolDeleteLoadInvoiceAdjustments Is Nothing Then
                    mcolDeleteLoadInvoiceAdjustments = New Hashtable
                End If
                If mcolDeleteAuditCharges Is Nothing Then
                    mcolDeleteAuditCharges = New Hashtable
                End If
            End If

            mdecTotalCharges = 0
            mdecTotalCosts = 0
            mdecChargesCount = 0
            mdecCostsCount = 0
            mdecTotalClientQuotes = 0
            mobjSourceQuote = Nothing
            ' The DataSet is held by reference, not copied, so later changes made by the caller
            ' show up here.
            mobjDSLoad = objDSLoad
            If bAddEventHandlers Then
                AddEventHandlers()
            End If

            ' A new load has no database row to lock yet, so it is editable with no lock.
            If mbAddNew Then
                mlngWriteLockID = 0
                mbIsReadOnly = False
            Else
                ' The load is read-only whenever GetRowReadOnlyStatus returns any non-empty text.
                mbIsReadOnly = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, Me.LoadID, "Load", mobjUserInfo) <> ""
                If lngWriteLockID = 0 Then
                    ' If GetWriteLock fails, it marks the object read-only and rethrows, so
                    ' SetLoadDataSet fails too.
                    GetWriteLock(True)
                Else
                    mlngWriteLockID = lngWriteLockID
                End If
            End If

            ' Totals are recomputed from the new DataSet after the counters above were zeroed.
            SyncLoadTotals(mbIncludeAuditTables)
            ' Changed-record markers are reset first, and then AcceptChanges makes every row
            ' Unchanged, so only edits made after this point count as changes.
            If bResetChanges Then
                LoadSet_ResetChangedRecords(mbIncludeAuditTables)
                mobjDSLoad.AcceptChanges()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The named tables must all exist in the DataSet, plus the four audit tables when audit tables
    ''' are included. Each call adds another subscription, so calling it twice on the same tables
    ''' runs each handler twice.
    ''' </summary>
    Public Sub AddEventHandlers()
        AddHandler mobjDSLoad.Tables("Loads").ColumnChanged, AddressOf LoadSet_ColumnChanged
        AddHandler mobjDSLoad.Tables("LoadStops").ColumnChanged, AddressOf LoadSet_ColumnChanged
        AddHandler mobjDSLoad.Tables("LoadInvoices").ColumnChanged, AddressOf LoadSet_ColumnChanged
        AddHandler mobjDSLoad.Tables("LoadInvoiceCharges").ColumnChanged, AddressOf LoadSet_ColumnChanged
        AddHandler mobjDSLoad.Tables("LoadInvoiceSalesReps").ColumnChanged, AddressOf LoadSet_ColumnChanged

        AddHandler mobjDSLoad.Tables("LoadOrders").ColumnChanged, AddressOf LoadSet_ColumnChanged
        AddHandler mobjDSLoad.Tables("LoadOrderItems").ColumnChanged, AddressOf LoadSet_ColumnChanged
        If mbIncludeAuditTables Then
            AddHandler mobjDSLoad.Tables("Audits").ColumnChanged, AddressOf LoadSet_ColumnChanged
            AddHandler mobjDSLoad.Tables("AuditCharges").ColumnChanged, AddressOf LoadSet_ColumnChanged
            AddHandler mobjDSLoad.Tables("LoadInvoiceAdjustments").ColumnChanged, AddressOf LoadSet_ColumnChanged
            AddHandler mobjDSLoad.Tables("LoadInvoiceCodes").ColumnChanged, AddressOf LoadSet_ColumnChanged

        End If

        ' LoadStops rows are watched only while being deleted, but LoadOrderItems rows are watched
        ' both while being deleted and while changing.
        AddHandler mobjDSLoad.Tables("LoadStops").RowDeleting, AddressOf LoadSet_RowChanged

        AddHandler mobjDSLoad.Tables("LoadOrderItems").RowDeleting, AddressOf LoadSet_RowChanged
        AddHandler mobjDSLoad.Tables("LoadOrderItems").RowChanging, AddressOf LoadSet_RowChanged
    End Sub
    ''' <summary>
    ''' The load must already be saved and a write lock must be held. The lock is renewed before the
    ''' service call, so a stale lock fails here and leaves the object read-only.
    ''' </summary>
    Public Function ToggleLoadCanceled(ByVal bToggleLoadInvoicesCanceled) As Boolean
        Try
            If AddNew Then
                Throw New Exception("This load cannot be canceled because it has not yet been saved.")
            End If

            If mlngWriteLockID = 0 Then
                Throw New Exception("No write lock specified for the load.")
            End If

            RenewWriteLock()

            ' On success the lock is released back to read-only, which keeps WriteLockID nonzero.
            ' When the service returns False, the lock is left as it was.
            If CType(Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).ToggleLoadCanceled(Me.mRequestSettings, mobjUserInfo.CompanyID, Me.mintSubscriberID, Me.LoadID, bToggleLoadInvoicesCanceled, mobjUserInfo.UserName) Then
                ReleaseWriteLock(True)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The ID is cleared first so that a failed request leaves 0. A Loads row must exist, since the
    ''' lock is keyed by "Load" and that row's LoadID.
    ''' </summary>
    Public Function GetWriteLock(ByVal bIsReadOnly As Boolean) As Long
        Dim objWriteLock As ISystemUtilities

        Try
            mlngWriteLockID = 0
            objWriteLock = Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
            mlngWriteLockID = objWriteLock.GetWriteLock(Me.mRequestSettings, "Load", Me.LoadDataRow("LoadID"), bIsReadOnly, mobjUserInfo.UserName)
            Return mlngWriteLockID
        Catch ex As Exception
            mbIsReadOnly = True
            mlngWriteLockID = 0
            Throw ex
        Finally
            objWriteLock = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Requires a lock already obtained by this object. A failed renewal drops the lock and makes
    ''' the object read-only before rethrowing.
    ''' </summary>
    Public Function RenewWriteLock() As Boolean
        Try
            If mlngWriteLockID = 0 Then
                Throw New Exception("Cannot renew write lock. No write lock was obtained.")
            End If

            CType(Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).RenewWriteLock(Me.mRequestSettings, "Load", Me.LoadDataRow("LoadID"), mlngWriteLockID)
            Return True
        Catch ex As Exception
            mbIsReadOnly = True
            mlngWriteLockID = 0
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Adopts a lock ID obtained elsewhere and renews it. If one is already held, the method throws
    ''' before the Try, so the read-only flag and the current ID stay unchanged.
    ''' </summary>
    Public Function RenewWriteLock(ByVal lngWriteLockID As Long) As Boolean
        If mlngWriteLockID <> 0 Then
            Throw New Exception("This load object already had a write lock open.")
        End If
        Try
            mlngWriteLockID = lngWriteLockID

            CType(Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).RenewWriteLock(Me.mRequestSettings, "Load", Me.LoadDataRow("LoadID"), mlngWriteLockID)
            Return True
        Catch ex As Exception
            mbIsReadOnly = True
            mlngWriteLockID = 0
            Throw ex
        Finally
        End Try
    End Function
    ''' <summary>
    ''' With no lock held it returns True without calling the service.
    ''' </summary>
    Public Function ReleaseWriteLock(ByVal bSetBackToIsReadOnly As Boolean) As Boolean
        Try
            If mlngWriteLockID = 0 Then
                Return True
            End If

            CType(Me.mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).ReleaseWriteLock(Me.mRequestSettings, mlngWriteLockID, bSetBackToIsReadOnly)
            ' When bSetBackToIsReadOnly is True, the ID is kept after the call. For example,
            ' ToggleLoadCanceled passes True, so WriteLockID remains nonzero afterwards.
            If Not bSetBackToIsReadOnly Then
                mlngWriteLockID = 0
            End If
            Return True
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The array is sized Count - 1. For example, three IDs give indexes 0 to 2, and an empty
    ''' dictionary gives ReDim to -1, which is a zero-length array. The order follows the
    ''' Hashtable's enumeration, not the order of deletion.
    ''' </summary>
    Public Function GetLoadOrderItemsDeleteArray() As Integer()
        Dim intLoadOrderItemIDs() As Integer
        Dim i As Integer = 0
        Dim intLoadOrderItemID As Integer

        ReDim intLoadOrderItemIDs(mcolDeleteLoadOrderItems.Count - 1)
        For Each intLoadOrderItemID In mcolDeleteLoadOrderItems.Values
            intLoadOrderItemIDs(i) = intLoadOrderItemID
            i = i + 1
        Next
        Return intLoadOrderItemIDs
    End Function

    ''' <summary>
    ''' This overload adopts the caller's lock ID, overwriting any current one without releasing it.
    ''' It then delegates to the six-argument overload, passing the ByRef warning strings through so
    ''' the caller receives them.
    ''' </summary>
    Public Function SaveLoad(ByVal bOverrideValidationWarnings As Boolean,
                              ByVal bOverrideUnlinkedOrdersWarning As Boolean,
                              ByVal bOverrideMissingPODWarning As Boolean,
                              ByRef strWarnings As String,
                              ByRef strWarningType As String,
                              ByVal bIgnoreBillToErrors As Boolean,
                             ByVal lngWriteLockID As Long) As Boolean

        mlngWriteLockID = lngWriteLockID
        Return SaveLoad(bOverrideValidationWarnings, bOverrideUnlinkedOrdersWarning, bOverrideMissingPODWarning, strWarnings, strWarningType, bIgnoreBillToErrors)

    End Function

End Class
End Namespace
