' Wraps calls to remote BridaLin business objects in methods that each match one delegate type
' declared at the top of the class, so each method can be bound to its delegate. Every method gets
' a proxy from basMain.pobjRemotingHelper by assembly-qualified interface name and forwards the
' call. All except GetInvoices send basMain.pRequestSettings rather than their own RequestSettings
' argument. GetFollowupItemsConsolidated merges three remote result sets into one table, keeps
' only rows matching the main form's quick-find text and labels each row's source. Option Compare
' Text makes the = comparisons of column names below case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Collections.Generic

Public Class clsAsyncBOCalls
    ''' <summary>
    ''' Eight delegate types, each with exactly the parameter list and return type of the method
    ''' below whose name it carries without the Delegate suffix.
    ''' </summary>
    Public Delegate Function GetFilteredLoadsDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet
    Public Delegate Function GetFilteredCustomerOrdersDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet
    Public Delegate Function GetFilteredLoadOrdersDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet
    Public Delegate Function GetFilteredLoadInvoicesDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet
    Public Delegate Function GetFilteredClaimsDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet
    Public Delegate Function GetInvoicesDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intInvoiceBatchID As Integer, ByVal bReturnCharges As Boolean, ByVal bReturnCosts As Boolean, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intInvoiceDateFrom As Integer, ByVal intInvoiceDateTo As Integer, ByVal strInvoiceNumber As String, ByVal decInvoiceAmount As Decimal, ByVal decInvoiceBalance As Decimal, ByVal bBalanceDueOnly As Boolean, ByVal intIsPrinted As Integer, ByVal intLoadID As Integer, ByVal strPRONumber As String, ByVal strUserName As String) As DataSet
    Public Delegate Function RunReportDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strReportKey As String, ByVal objDSParameters As DataSet) As String
    Public Delegate Function GetFollowupItemsConsolidatedDelegate(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet

    ''' <summary>
    ''' Returns a new DataSet named ConsolidatedSearchSet that holds one table, ConsolidatedSearch;
    ''' none of its three arguments is read, because the remote calls use the basMain globals
    ''' instead.
    ''' </summary>
    Public Function GetFollowupItemsConsolidated(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
        Try
            Dim objIcustomerOrders As BridaLin.ICustomerOrders
            Dim objIloadOrders As BridaLin.ILoadOrders
            Dim objILoads As BridaLin.ILoads
            Dim dsOrders As System.Data.DataSet
            Dim dsLoadOrders As System.Data.DataSet
            Dim dsLoads As System.Data.DataSet
            Dim dsConsolidated As System.Data.DataSet
            Dim dt As System.Data.DataTable
            Dim dr As System.Data.DataRow
            Dim dc As System.Data.DataColumn
            Dim bFound As Boolean
            ' The search text is read once from the main form before any remote call, so later
            ' edits to the quick-find box do not affect this result.
            Dim strSearch As String = basMain.pfrmMDIMain.QuickFindText

            ' Type.GetType with the assembly-qualified name resolves each interface from the
            ' BridaLin assembly, and all three proxies are obtained before any remote call is
            ' made.
            objIcustomerOrders = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ICustomerOrders,BridaLin"))
            objIloadOrders = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin"))
            objILoads = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin"))

            dsOrders = objIcustomerOrders.GetFollowupOrders(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID)
            dsLoadOrders = objIloadOrders.GetUnroutedLoadOrders(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, basMain.pobjUser.UserName)
            ' Only loads are limited by period; the literal Last 30 Days goes to the server as it
            ' is, while orders and unrouted load orders get no date limit from this side.
            dsLoads = objILoads.GetFollowupLoads(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "Last 30 Days")

            dsConsolidated = New System.Data.DataSet("ConsolidatedSearchSet")
            dt = New System.Data.DataTable("ConsolidatedSearch")
            dsConsolidated.Tables.Add(dt)

            ' AutoIncrement with the default seed 0 and step 1 numbers rows in merge order, so
            ' orders get the lowest ConsolidatedID values, then load orders, then loads. With no
            ' primary key on this table, Merge appends every source row instead of matching it to
            ' an existing one.
            dt.Columns.Add(New System.Data.DataColumn("ConsolidatedID", System.Type.GetType("System.Int32")))
            dt.Columns("ConsolidatedID").AutoIncrement = True

            ' The three ID columns record where a row came from and decide its DataSource value
            ' after filtering; no source has a DataSource column, so it is filled only there.
            dt.Columns.Add(New System.Data.DataColumn("LoadID", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("CustomerOrderID", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("LoadOrderID", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("DataSource", System.Type.GetType("System.String")))

            dt.Columns.Add(New System.Data.DataColumn("OrderContactCode", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("OrderNumber", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("Age", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("StatusID", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("StatusDescription", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("PickupRequestedLocation", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("PickupRequestedDateTimeBeginInt", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("DropoffRequestedLocation", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("DropoffRequestedDateTimeBeginInt", System.Type.GetType("System.Int32")))
            dt.Columns.Add(New System.Data.DataColumn("TotalActualWeight", System.Type.GetType("System.Decimal")))
            dt.Columns.Add(New System.Data.DataColumn("CreatedUserName", System.Type.GetType("System.String")))
            dt.Columns.Add(New System.Data.DataColumn("CreatedDate", System.Type.GetType("System.DateTime")))

            ' Merge matches columns by name, so the source columns are renamed to the consolidated
            ' names first. The renames change the returned DataSets themselves, and a missing
            ' source column makes Columns(...) return Nothing, so the assignment throws.
            dsOrders.Tables(0).Columns("Origin").ColumnName = "PickupRequestedLocation"
            dsOrders.Tables(0).Columns("Destination").ColumnName = "DropoffRequestedLocation"
            dsOrders.Tables(0).Columns("CustomerOrderStatusID").ColumnName = "StatusID"
            dsOrders.Tables(0).Columns("CustomerOrderStatusDescription").ColumnName = "StatusDescription"

            ' For loads, the scheduled pickup and dropoff times fill the requested-time columns,
            ' so a load's PickupRequestedDateTimeBeginInt holds its scheduled pickup value.
            dsLoads.Tables(0).Columns("Origin").ColumnName = "PickupRequestedLocation"
            dsLoads.Tables(0).Columns("Destination").ColumnName = "DropoffRequestedLocation"
            dsLoads.Tables(0).Columns("ScheduledPickupDateTimeInt").ColumnName = "PickupRequestedDateTimeBeginInt"
            dsLoads.Tables(0).Columns("ScheduledDropoffDateTimeInt").ColumnName = "DropoffRequestedDateTimeBeginInt"
            dsLoads.Tables(0).Columns("LoadStatusID").ColumnName = "StatusID"
            dsLoads.Tables(0).Columns("LoadStatusDescription").ColumnName = "StatusDescription"

            ' For load orders only the status columns are renamed; their other columns reach the
            ' table only where their names already match a consolidated column.
            dsLoadOrders.Tables(0).Columns("LoadOrderStatusID").ColumnName = "StatusID"
            dsLoadOrders.Tables(0).Columns("LoadOrderStatus").ColumnName = "StatusDescription"

            ' With MissingSchemaAction.Ignore, source columns that have no consolidated
            ' counterpart are dropped instead of added, and any consolidated column a source lacks
            ' stays DBNull in that source's rows.
            dt.Merge(dsOrders.Tables(0), False, MissingSchemaAction.Ignore)
            dt.Merge(dsLoadOrders.Tables(0), False, MissingSchemaAction.Ignore)
            dt.Merge(dsLoads.Tables(0), False, MissingSchemaAction.Ignore)


            ' A row is kept when any one of seven columns contains the search text as a substring
            ' of the value's text form. For example, search 12 keeps a row whose LoadID is 3124,
            ' and search abc keeps OrderNumber XABC9. Age, CreatedUserName and the other columns
            ' are never searched.
            For Each dr In dt.Rows
                bFound = False
                For Each dc In dt.Columns
                    ' Under Option Compare Text these column-name tests ignore case.
                    If (dc.ColumnName = "LoadID" Or dc.ColumnName = "CustomerOrderID" Or dc.ColumnName = "LoadOrderID" Or dc.ColumnName = "OrderNumber" Or dc.ColumnName = "StatusDescription" Or dc.ColumnName = "PickupRequestedLocation" Or dc.ColumnName = "DropoffRequestedLocation") Then
                        ' Lowercasing both sides makes the match case-insensitive; Option Compare
                        ' Text has no effect on the Contains method.
                        If dr(dc.ColumnName).ToString.ToLower.Contains(strSearch.ToLower) Then
                            bFound = True
                            Exit For
                        End If
                    End If
                Next
                If Not bFound Then dr.Delete()
            Next

            ' AcceptChanges commits the deletions, so the labelling loop visits only the kept
            ' rows; reading a field from a row still marked Deleted would throw.
            dt.AcceptChanges()
            For Each dr In dt.Rows
                ' LoadID takes precedence over CustomerOrderID, with 0 given to Nz as the
                ' fallback. A row with LoadID 8 is Load whatever its other IDs are, one with
                ' LoadID 0 and CustomerOrderID 57 becomes Quote, and one with both 0 becomes
                ' Unrouted Order.
                If Nz(dr("LoadID"), 0) > 0 Then
                    dr("DataSource") = "Load"
                ElseIf Nz(dr("CustomerOrderID"), 0) > 0 Then
                    dr("DataSource") = "Quote"
                Else
                    dr("DataSource") = "Unrouted Order"
                End If
            Next

            Return dsConsolidated

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the remote report call's string unchanged; strReportKey and objDSParameters pass
    ''' through, while the settings and IDs come from the basMain globals.
    ''' </summary>
    Public Function RunReport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strReportKey As String, ByVal objDSParameters As DataSet) As String
        Try
            Dim objReports As BridaLin.IReports
            objReports = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin"))

            Return objReports.RunReport(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, strReportKey, objDSParameters)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Only lngFilterSessionID and the global request settings reach the server; the company and
    ''' subscriber arguments are not used.
    ''' </summary>
    Public Function GetFilteredLoads(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet

        Try
            Dim objILoads As BridaLin.ILoads
            objILoads = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin"))
            Return objILoads.GetFilteredLoads(basMain.pRequestSettings, lngFilterSessionID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as GetFilteredLoads, against the customer-orders interface.
    ''' </summary>
    Public Function GetFilteredCustomerOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet

        Try
            Dim objICustomerOrders As BridaLin.ICustomerOrders
            objICustomerOrders = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ICustomerOrders,BridaLin"))
            Return objICustomerOrders.GetFilteredCustomerOrders(basMain.pRequestSettings, lngFilterSessionID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, against the load-invoices interface; only the filter session ID is sent with
    ''' the global settings.
    ''' </summary>
    Public Function GetFilteredLoadInvoices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet

        Try
            Dim objILoadInvoices As BridaLin.ILoadInvoices
            objILoadInvoices = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin"))
            Return objILoadInvoices.GetFilteredLoadInvoices(basMain.pRequestSettings, lngFilterSessionID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, against the load-orders interface.
    ''' </summary>
    Public Function GetFilteredLoadOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet

        Try
            Dim objILoadOrders As BridaLin.ILoadOrders
            objILoadOrders = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin"))
            Return objILoadOrders.GetFilteredLoadOrders(basMain.pRequestSettings, lngFilterSessionID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, against the claims interface.
    ''' </summary>
    Public Function GetFilteredClaims(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal lngFilterSessionID As Long) As DataSet

        Try
            Dim objIClaims As BridaLin.IClaims
            objIClaims = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IClaims,BridaLin"))
            Return objIClaims.GetFilteredClaims(basMain.pRequestSettings, lngFilterSessionID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other methods, this forwards all nineteen of its own arguments unchanged and in
    ''' order, including RequestSettings, intCompanyID and intSubscriberID, so the caller supplies
    ''' the user context.
    ''' </summary>
    Public Function GetInvoices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intInvoiceBatchID As Integer, ByVal bReturnCharges As Boolean, ByVal bReturnCosts As Boolean, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intInvoiceDateFrom As Integer, ByVal intInvoiceDateTo As Integer, ByVal strInvoiceNumber As String, ByVal decInvoiceAmount As Decimal, ByVal decInvoiceBalance As Decimal, ByVal bBalanceDueOnly As Boolean, ByVal intIsPrinted As Integer, ByVal intLoadID As Integer, ByVal strPRONumber As String, ByVal strUserName As String) As DataSet

        Try
            Dim objIInvoices As BridaLin.IInvoices
            objIInvoices = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin"))
            Return objIInvoices.GetInvoices(RequestSettings, intCompanyID, intSubscriberID, intInvoiceID, intInvoiceBatchID, bReturnCharges, bReturnCosts, intBillToContactID, intBillAsContactID, intInvoiceDateFrom, intInvoiceDateTo, strInvoiceNumber, decInvoiceAmount, decInvoiceBalance, bBalanceDueOnly, intIsPrinted, intLoadID, strPRONumber, strUserName)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
