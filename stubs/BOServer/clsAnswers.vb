' Stand-in for the product's business-object server: its answers. Every contract alike, a call is
' answered from the store by the method's name and its parameters' names (see README.md):
' Get/Find/Search... return the rows that match the arguments, Save... merges or stores and returns
' the ID, Delete... removes; login and sessions (IConnection) and filter sessions have their own.
Imports System.Reflection
Imports System.Text.RegularExpressions

Partial Public Class clsAnswers

    ''' <summary>An argument of a call: its parameter's name, that name less its type prefix, and its value.</summary>
    Private Class clsArg
        Public ParamName As String
        Public Name As String
        Public Value As Object
    End Class

    ''' <summary>What a method works on: its verb, the rest of its name, its tables, and the fixed
    ''' column values, argument renames and table aliases (index in Tables: name, column of the first
    ''' table pointing at the row) of its map line.</summary>
    Private Class clsPlan
        Public Verb As String = ""
        Public Noun As String = ""
        Public Tables As New List(Of DataTable)
        Public Fixed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public GroupBy As New List(Of String)
        Public Mapped As Boolean
        Public TableNames As New Dictionary(Of DataTable, String)
        Public Aliases As New Dictionary(Of Integer, String())
        Public Joins As New List(Of String())
        Public Omitted As New List(Of String)
    End Class

    Private Shared ReadOnly mstrVerbs As New Dictionary(Of String, String) From {
        {"Get", "Get"}, {"Find", "Get"}, {"Search", "Get"}, {"List", "Get"}, {"Lookup", "Get"}, {"Check", "Get"}, {"Is", "Get"}, {"Return", "Get"},
        {"Save", "Save"}, {"Update", "Save"}, {"Insert", "Save"}, {"Add", "Save"}, {"Create", "Save"}, {"Set", "Save"}, {"Store", "Save"},
        {"Mark", "Save"}, {"Assign", "Save"}, {"Change", "Save"}, {"Toggle", "Save"}, {"Record", "Save"}, {"Log", "Save"},
        {"Delete", "Delete"}, {"Remove", "Delete"}, {"Copy", "Copy"}}

    Private ReadOnly mobjStore As clsStore
    Private ReadOnly mstrURL As String

    Public Sub New(ByVal objStore As clsStore, ByVal strURL As String)
        mobjStore = objStore
        mstrURL = strURL
    End Sub

    Public Function Answer(ByVal objMethod As MethodInfo, ByVal objValues() As Object) As Object
        SyncLock mobjStore
            Try
                Return AnswerCall(objMethod, ArgsOf(objMethod, objValues))
            Catch
                mobjStore.Data.RejectChanges()
                Throw
            End Try
        End SyncLock
    End Function

    Private Function AnswerCall(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Select Case objMethod.DeclaringType.Name & "." & objMethod.Name
            Case "IConnection.Login" : Return Login(objArgs)
            Case "IConnection.GetSubscriberApplicationSettings" : Return SubscriberApplicationSettings(objArgs)
            Case "IConnection.CheckServer" : Return 1
            Case "IConnection.CheckSession" : Return CheckSession(objArgs)
            Case "IConnection.Logout" : Return Logout(objArgs)
            Case "IFilterSessions.ApplyFilters" : Return ApplyFilters(objArgs)
            Case "IReports.RunReport", "IReports.RunDataExtract" : Return RunReport(objMethod, objArgs)
            Case "ISystemUtilities.CalculateMileage" : Return CalculateMileage(objArgs)
            Case "ISystemUtilities.GetFormattedAddress", "ISystemUtilities.GetFormattedAddressWithContactPerson" : Return FormattedAddress(objArgs)
            Case "IContacts.FindContacts", "IContacts.FindContactPersons", "IContacts.FindDistributionLists", "IDrivers.FindDrivers", "IWebUsers.FindWebLogins", "IRateProfiles.FindRateProfiles" : Return FindDirectory(objMethod, objArgs)
            Case "IEquipment.FindEquipment" : Return FindEquipment(objMethod, objArgs)
            Case "IEquipment.GetEquipmentCategories" : Return EquipmentCategories(objMethod, objArgs)
            Case "IRateBases.FindRateBaseRates" : Return FindRateBaseRates(objMethod, objArgs)
            Case "IWebUsers.SaveWebLogin" : Return SaveWebLogin(objMethod, objArgs)
            Case "IContacts.GetContact" : Return GetContactRule(objMethod, objArgs)
            Case "IContacts.SaveContact" : Return SaveContact(objMethod, objArgs)
            Case "IClaims.SaveClaim" : Return SaveClaim(objMethod, objArgs)
            Case "IMessageServer.SendMessage" : Return SendMessage(objArgs)
            Case "IAudits.CreateAuditBatchGroup" : Return CreateAuditBatchGroup(objMethod, objArgs)
            Case "IAudits.GetAuditsToBatch", "IAudits.GetAuditBatchExt" : Return AuditsWithFreightBills(objMethod, objArgs)
            Case "IAudits.GetAuditBatchGroups" : Return AuditBatchGroups(objMethod, objArgs)
            Case "ISalesReps.GetSalesRepCommissionsToPay" : Return SalesRepCommissions(objArgs)
            Case "ISalesReps.CreateSalesRepPayments" : Return CreateSalesRepPayment(objArgs)
            Case "IInvoices.GetOpenARTransactions", "IInvoices.GetOpenAPTransactions", "IInvoices.GetOpenInvoices" : Return OpenRows(objMethod, objArgs)
            Case "IInvoices.SaveARTransaction", "IInvoices.SaveAPTransaction" : Return SaveTransaction(objMethod, objArgs)
            Case "IInvoices.SaveARTransactionDetail", "IInvoices.SaveAPTransactionDetail" : Return SaveTransactionDetail(objMethod, objArgs)
            Case "IInvoices.DeleteARTransaction", "IInvoices.DeleteAPTransaction", "IInvoices.DeleteARTransactionDetail", "IInvoices.DeleteAPTransactionDetail" : Return DeleteTransaction(objMethod, objArgs)
            Case "IInvoices.GetARTransaction", "IInvoices.GetAPTransaction" : Return GetTransaction(objMethod, objArgs)
            Case "IInvoices.GetInvoiceLoadInvoices" : Return InvoiceLoadInvoices(objArgs)
            Case "IInvoices.GetInvoicesToExport", "IInvoices.GetAPTransactionDetailsToExport", "IInvoices.GetARTransactionDetailsToExport" : Return ToExport(objMethod, objArgs)
            Case "IInvoices.CreateInvoiceExports" : Return CreateInvoiceExports(objArgs)
            Case "IInvoices.GetLoadInvoicesToCloseout", "IInvoices.GetInvoices", "IInvoices.GetInvoiceBatches" : Return OfSides(objMethod, objArgs)
            Case "IInvoices.CreateInvoiceBatch" : Return CreateInvoiceBatch(objArgs)
            Case "IInvoices.GetInvoicePrintBatch" : Return InvoicePrintBatch(objMethod, objArgs)
            Case "IInvoices.UpdateInvoicePrintBatch" : Return UpdateInvoicePrintBatch(objArgs)
            Case "IInvoices.CreateAPTransactionBatch" : Return CreateAPTransactionBatch(objArgs)
            Case "IInvoices.GetAPTransactionPrintBatch" : Return APTransactionPrintBatch(objMethod, objArgs)
            Case "IInvoices.UpdateAPTransactionPrintBatch" : Return UpdateAPTransactionPrintBatch(objArgs)
            Case "ILoads.SaveLoad" : Return SaveLoadRule(objMethod, objArgs)
            Case "ILoads.DispatchLoadStop", "ILoads.UndispatchLoadStop", "ILoads.UpdateLoadStatus" : Return LoadStatusRule(objMethod, objArgs)
            Case "ILoads.AddDriverToLoadStops", "ILoads.AddEquipmentToLoadStops" : Return AssignToLoadStops(objMethod, objArgs)
            Case "ILoads.GetLoadDriversAndEquipment" : Return LoadDriversAndEquipment(objMethod, objArgs)
            Case "ILoads.GetOpenLoads" : Return OpenLoads(objMethod, objArgs)
            Case "ILoads.GetLoadGroup", "ILoads.GetLoadGroupLoads" : Return LoadGroupLoads(objMethod, objArgs)
            Case "ILoads.GetLoadGroups" : Return LoadGroups(objMethod, objArgs)
            Case "ILoads.CreateLoadGroup" : Return CreateLoadGroup(objMethod, objArgs)
            Case "ILoads.GetDispatchBoardLoads" : Return DispatchBoardLoads(objMethod, objArgs)
            Case "ICustomerOrders.GetDispatchBoardOrders" : Return DispatchBoardOrders(objMethod, objArgs)
            Case "ILoadOrders.SaveLoadOrder" : Return SaveLoadOrderRule(objMethod, objArgs)
            Case "ILoads.CopyLoad" : Return CopyLoad(objMethod, objArgs)
            Case "IBids.SaveBid" : Return SaveBidRule(objMethod, objArgs)
            Case "IBids.GetActivePostings" : Return ActivePostings(objMethod, objArgs)
            Case "ILoadInvoices.GetFilteredLoadInvoices" : Return FilteredLoadInvoices(objMethod, objArgs)
            Case "ILoads.GetFollowupLoads" : Return FollowupLoads(objMethod, objArgs)
            Case "ILoadInvoices.GetNewPRONumber" : Return NewPRONumber()
            Case "IShipmentRouting.RouteLoadInvoice" : Return RouteLoadInvoice(objArgs)
            Case "ILoads.GetLoad" : Return LoadWithStopOrders(objMethod, objArgs)
            Case "ILoads.ToggleLoadCanceled" : Return ToggleLoadCanceled(objArgs)
        End Select
        Return AnswerGenerically(objMethod, objArgs)
    End Function

    ''' <summary>The answer by the method's name and map line alone (a rule that adds to it calls this too).</summary>
    Private Function AnswerGenerically(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        For Each objArg As clsArg In objArgs
            If objPlan.Renames.ContainsKey(objArg.Name) Then objArg.Name = objPlan.Renames(objArg.Name)
        Next
        Select Case objPlan.Verb
            Case "Get" : Return Shape(objMethod, objPlan, Query(objPlan, objArgs, objMethod.Name.StartsWith("Find") OrElse objMethod.Name.StartsWith("Search")))
            Case "Save" : Return Save(objMethod, objPlan, objArgs)
            Case "Delete" : Return Delete(objMethod, objPlan, objArgs)
            Case "Count" : Return Shape(objMethod, objPlan, Count(objPlan, Query(objPlan, objArgs, False)))
            Case "Copy" : Return Copy(objPlan, objArgs)
        End Select
        Return Shape(objMethod, objPlan, Nothing)
    End Function

#Region "Names"

    Private Shared Function ArgsOf(ByVal objMethod As MethodInfo, ByVal objValues() As Object) As List(Of clsArg)
        Dim objArgs As New List(Of clsArg)
        Dim objParams() As ParameterInfo = objMethod.GetParameters
        For intIndex As Integer = 0 To objParams.Length - 1
            Dim strName As String = objParams(intIndex).Name
            Dim intAt As Integer = 0
            Do While intAt < strName.Length - 1 AndAlso Char.IsLower(strName(intAt))
                intAt += 1
            Loop
            objArgs.Add(New clsArg With {.ParamName = strName, .Name = strName.Substring(intAt), .Value = If(intIndex < objValues.Length, objValues(intIndex), Nothing)})
        Next
        Return objArgs
    End Function

    Private Shared Function Arg(ByVal objArgs As List(Of clsArg), ByVal strName As String) As Object
        For Each objArg As clsArg In objArgs
            If String.Equals(objArg.Name, strName, StringComparison.OrdinalIgnoreCase) Then Return objArg.Value
        Next
        Return Nothing
    End Function

    ''' <summary>The stored row of the table whose key the cell holds; Nothing when none.</summary>
    Private Function RowOf(ByVal strTable As String, ByVal objKey As Object) As DataRow
        If IsEmpty(objKey) Then Return Nothing
        Return mobjStore.Data.Tables(strTable).Rows.Find(objKey)
    End Function

    ''' <summary>A column of the stored row of the table whose key the cell holds (DBNull when there is none).</summary>
    Private Function Lookup(ByVal strTable As String, ByVal objKey As Object, ByVal strColumn As String) As Object
        Dim objRow As DataRow = RowOf(strTable, objKey)
        Return If(objRow Is Nothing, DBNull.Value, objRow(strColumn))
    End Function

    ''' <summary>
    ''' The verb and tables of a method: from its map line "Contract.Method = [Verb:] Table1,Table2
    ''' [; Column=Value, Argument>Column]", else from its name (GetUserRolesByID: UserRoles; a Get
    ''' may also use the last words of its name, GetUnreadMessages: Messages). strName and strMapKey
    ''' stand in for the method's name and map key where given.
    ''' </summary>
    Private Function PlanOf(ByVal objMethod As MethodInfo, Optional ByVal strName As String = Nothing, Optional ByVal strMapKey As String = Nothing) As clsPlan
        Dim objPlan As New clsPlan
        If strName Is Nothing Then strName = objMethod.Name
        For Each objVerb As KeyValuePair(Of String, String) In mstrVerbs
            If strName.StartsWith(objVerb.Key, StringComparison.Ordinal) AndAlso (strName.Length = objVerb.Key.Length OrElse Char.IsUpper(strName(objVerb.Key.Length)) OrElse strName(objVerb.Key.Length) = "_"c) Then
                objPlan.Verb = objVerb.Value
                objPlan.Noun = strName.Substring(objVerb.Key.Length).TrimStart("_"c)
                Exit For
            End If
        Next
        Dim strLine As String = mobjStore.MapEntry(If(strMapKey, objMethod.DeclaringType.Name & "." & strName))
        If strLine IsNot Nothing Then
            objPlan.Mapped = True
            Dim strParts() As String = strLine.Split(";"c)
            Dim strTables As String = strParts(0)
            If strTables.Contains(":") Then
                objPlan.Verb = strTables.Split(":"c)(0).Trim
                strTables = strTables.Substring(strTables.IndexOf(":"c) + 1)
            End If
            For Each strTable As String In strTables.Split(","c)
                Dim objJoin As Match = Regex.Match(strTable, "^\s*\+\s*(\w+)\s*/\s*(\w+)\s*$")
                If objJoin.Success Then
                    If mobjStore.Data.Tables.Contains(objJoin.Groups(1).Value) Then objPlan.Joins.Add({objJoin.Groups(1).Value, objJoin.Groups(2).Value})
                    Continue For
                End If
                Dim objAlias As Match = Regex.Match(strTable, "^\s*(\w+)\s*=\s*(\w+)\s*/\s*(\w+)\s*$")
                Dim strNames() As String = Regex.Split(strTable.Trim, "\s+as\s+")
                If objAlias.Success AndAlso mobjStore.Data.Tables.Contains(objAlias.Groups(2).Value) Then
                    objPlan.Aliases(objPlan.Tables.Count) = {objAlias.Groups(1).Value, objAlias.Groups(3).Value}
                    objPlan.Tables.Add(mobjStore.Data.Tables(objAlias.Groups(2).Value))
                ElseIf mobjStore.Data.Tables.Contains(strNames(0)) Then
                    objPlan.Tables.Add(mobjStore.Data.Tables(strNames(0)))
                    If strNames.Length > 1 Then objPlan.TableNames(mobjStore.Data.Tables(strNames(0))) = strNames(1)
                End If
            Next
            For Each strPair As String In String.Join(",", strParts.Skip(1)).Split(","c)
                If strPair.Contains(">") Then
                    objPlan.Renames(strPair.Split(">"c)(0).Trim) = strPair.Split(">"c)(1).Trim
                ElseIf strPair.Contains("=") Then
                    objPlan.Fixed(strPair.Split("="c)(0).Trim) = strPair.Split("="c)(1).Trim
                ElseIf strPair.Trim.StartsWith("-") Then
                    objPlan.Omitted.Add(strPair.Trim.Substring(1).Trim)
                ElseIf strPair.Trim <> "" Then
                    objPlan.GroupBy.Add(strPair.Trim)
                End If
            Next
            Return objPlan
        End If
        Dim strNoun As String = Regex.Replace(objPlan.Noun, "_.*$", "")
        strNoun = Regex.Replace(strNoun, "^(.+?)(By|For|To|From|With)(?=[A-Z]|$).*$", "$1")
        Dim objWords As MatchCollection = Regex.Matches(strNoun, "[A-Z]+(?=[A-Z][a-z])|[A-Z]*[a-z]+[0-9]*|[A-Z]+[0-9]*|[0-9]+")
        For Each objWord As Match In objWords
            Dim objTable As DataTable = mobjStore.FindTable(strNoun.Substring(objWord.Index))
            If objTable IsNot Nothing Then
                objPlan.Tables.Add(objTable)
                Exit For
            End If
            If objPlan.Verb <> "Get" Then Exit For
        Next
        Return objPlan
    End Function

#End Region

#Region "Values"

    Private Shared Function IsScalar(ByVal objValue As Object) As Boolean
        Return objValue IsNot Nothing AndAlso (TypeOf objValue Is String OrElse TypeOf objValue Is Decimal OrElse TypeOf objValue Is Date OrElse objValue.GetType.IsPrimitive)
    End Function

    Private Shared Function IsNumber(ByVal objValue As Object) As Boolean
        Select Case Type.GetTypeCode(If(objValue Is Nothing, GetType(Object), objValue.GetType))
            Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                Return True
        End Select
        Return False
    End Function

    ''' <summary>An argument that asks for nothing: Nothing, "", 0, -1, False, no date, an empty array.</summary>
    Private Shared Function IsEmpty(ByVal objValue As Object) As Boolean
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return True
        If TypeOf objValue Is String Then Return CStr(objValue).Trim = ""
        If TypeOf objValue Is Boolean Then Return Not CBool(objValue)
        If TypeOf objValue Is Date Then Return CDate(objValue) = Date.MinValue
        If IsNumber(objValue) Then Return CDec(objValue) = 0 OrElse CDec(objValue) = -1
        If TypeOf objValue Is Array Then Return CType(objValue, Array).Length = 0
        Return False
    End Function

    ''' <summary>A key that asks for a new record: none, 0 or below.</summary>
    Private Shared Function IsNewID(ByVal objValue As Object) As Boolean
        Return objValue Is Nothing OrElse IsDBNull(objValue) OrElse (IsNumber(objValue) AndAlso CDec(objValue) <= 0)
    End Function

    ''' <summary>Compares a cell (empty read as its type's default) with a value, as numbers, dates,
    ''' true/false or text, whichever both can be.</summary>
    Private Shared Function CompareCell(ByVal objCell As Object, ByVal objValue As Object, ByVal objType As Type) As Integer
        If objCell Is Nothing OrElse IsDBNull(objCell) Then objCell = If(objType Is GetType(String) OrElse Not objType.IsValueType, "", Activator.CreateInstance(objType))
        Try
            If TypeOf objCell Is Date AndAlso IsNumber(objValue) Then Return Decimal.Compare(CDec(CDate(objCell).ToString("yyyyMMdd")), Convert.ToDecimal(objValue))
            If TypeOf objCell Is Date OrElse TypeOf objValue Is Date Then Return Date.Compare(CDate(objCell), CDate(objValue))
            If TypeOf objCell Is Boolean OrElse TypeOf objValue Is Boolean Then Return CBool(objCell).CompareTo(CBool(objValue))
            If IsNumber(objCell) OrElse IsNumber(objValue) Then Return Decimal.Compare(Convert.ToDecimal(objCell), Convert.ToDecimal(objValue))
        Catch
        End Try
        Return String.Compare(Convert.ToString(objCell).Trim, Convert.ToString(objValue).Trim, True)
    End Function

    ''' <summary>Text as a search asks for it: from its start, or as a pattern where it has * or %.</summary>
    Private Shared Function TextMatches(ByVal objCell As Object, ByVal strValue As String) As Boolean
        Dim strCell As String = If(IsDBNull(objCell), "", CStr(objCell)).ToLower
        strValue = strValue.Trim.ToLower.Replace("%", "*")
        If strValue.Contains("*") Then Return strCell Like strValue
        Return strCell.StartsWith(strValue)
    End Function

    Private Shared Function FilterMatches(ByVal objCell As Object, ByVal objType As Type, ByVal objFilter As BridaLin.clsQueryFilter) As Boolean
        Dim objValues() As Object = objFilter.Value
        Select Case UCase(Trim(objFilter.Operator))
            Case "", "=", "IN" : Return objValues.Any(Function(v) CompareCell(objCell, v, objType) = 0)
            Case "!=", "<>", "NOT IN" : Return Not objValues.Any(Function(v) CompareCell(objCell, v, objType) = 0)
            Case ">" : Return CompareCell(objCell, objValues(0), objType) > 0
            Case ">=" : Return CompareCell(objCell, objValues(0), objType) >= 0
            Case "<" : Return CompareCell(objCell, objValues(0), objType) < 0
            Case "<=" : Return CompareCell(objCell, objValues(0), objType) <= 0
            Case "BETWEEN" : Return CompareCell(objCell, objValues(0), objType) >= 0 AndAlso CompareCell(objCell, objValues(objValues.Length - 1), objType) <= 0
            Case "LIKE" : Return TextMatches(objCell, Convert.ToString(objValues(0)))
            Case "NOT LIKE" : Return Not TextMatches(objCell, Convert.ToString(objValues(0)))
        End Select
        Return True
    End Function

    Private Shared Sub SetValue(ByVal objRow As DataRow, ByVal strColumn As String, ByVal objValue As Object)
        Try
            Dim objColumn As DataColumn = objRow.Table.Columns(strColumn)
            If objColumn.Expression <> "" Then Exit Sub
            objRow(objColumn) = If(objValue Is Nothing OrElse IsDBNull(objValue), DBNull.Value, Convert.ChangeType(objValue, objColumn.DataType))
        Catch
        End Try
    End Sub

#End Region

#Region "Get"

    ''' <summary>
    ''' The tests a row of objTable must pass for these arguments: equal to each non-empty argument
    ''' whose name is a column (from the start, for a search; a search's true IsX arguments are
    ''' alternatives: IsShipper or IsBillTo), XOnly = True, XFrom/XTo ranges, lists,
    ''' an argument that is a column of the table a key column points at (else the ID of a row of
    ''' another table that belongs to the row, see QueryFilterTest), the filters of a filter
    ''' session and the clsQueryFilters of strFilters, and the fixed values of the map line.
    ''' </summary>
    Private Function Filters(ByVal objTable As DataTable, ByVal objArgs As List(Of clsArg), ByVal objFixed As Dictionary(Of String, String), ByVal bSearch As Boolean) As List(Of Func(Of DataRow, Boolean))
        Dim objFilters As New List(Of Func(Of DataRow, Boolean))
        Dim objAnyOf As New List(Of String)
        For Each objArg As clsArg In objArgs
            Dim objValue As Object = objArg.Value
            Dim strName As String = objArg.Name
            If IsEmpty(objValue) OrElse Not (IsScalar(objValue) OrElse TypeOf objValue Is Array) OrElse TypeOf objValue Is Byte() Then Continue For
            If strName = "FilterSessionID" Then
                objFilters.AddRange(SessionFilters(objTable, objValue))
            ElseIf strName = "Filters" AndAlso TypeOf objValue Is String() Then
                For Each strFilter As String In CType(objValue, String())
                    Dim objTest As Func(Of DataRow, Boolean) = QueryFilterTest(objTable, BridaLin.clsQueryFilter.CreateFromXML(strFilter))
                    If objTest IsNot Nothing Then objFilters.Add(objTest)
                Next
            ElseIf TypeOf objValue Is Array Then
                Dim strColumn As String = If(strName.EndsWith("s"), strName.Substring(0, strName.Length - 1), strName)
                Dim objList() As Object = CType(objValue, Array).Cast(Of Object).ToArray
                If objTable.Columns.Contains(strColumn) Then
                    Dim objType As Type = objTable.Columns(strColumn).DataType
                    objFilters.Add(Function(r) objList.Any(Function(v) CompareCell(r(strColumn), v, objType) = 0))
                End If
            ElseIf objTable.Columns.Contains(strName) Then
                Dim objType As Type = objTable.Columns(strName).DataType
                If bSearch AndAlso TypeOf objValue Is Boolean AndAlso strName.StartsWith("Is") Then
                    objAnyOf.Add(strName)
                ElseIf bSearch AndAlso TypeOf objValue Is String Then
                    objFilters.Add(Function(r) TextMatches(r(strName), CStr(objValue)))
                Else
                    objFilters.Add(Function(r) CompareCell(r(strName), objValue, objType) = 0)
                End If
            ElseIf strName.EndsWith("Only") AndAlso objTable.Columns.Contains(strName.Substring(0, strName.Length - 4)) Then
                Dim strColumn As String = strName.Substring(0, strName.Length - 4)
                objFilters.Add(Function(r) CompareCell(r(strColumn), True, GetType(Boolean)) = 0)
            ElseIf strName.EndsWith("From") AndAlso objTable.Columns.Contains(strName.Substring(0, strName.Length - 4)) Then
                Dim strColumn As String = strName.Substring(0, strName.Length - 4)
                Dim objType As Type = objTable.Columns(strColumn).DataType
                objFilters.Add(Function(r) CompareCell(r(strColumn), objValue, objType) >= 0)
            ElseIf strName.EndsWith("To") AndAlso objTable.Columns.Contains(strName.Substring(0, strName.Length - 2)) Then
                Dim strColumn As String = strName.Substring(0, strName.Length - 2)
                Dim objType As Type = objTable.Columns(strColumn).DataType
                objFilters.Add(Function(r) CompareCell(r(strColumn), objValue, objType) <= 0)
            Else
                Dim intCount As Integer = objFilters.Count
                For Each objKey As DataColumn In objTable.Columns
                    Dim objParent As DataTable = If(objKey.ColumnName.EndsWith("ID"), mobjStore.TableWithKey(objKey.ColumnName), Nothing)
                    If objParent Is Nothing OrElse objParent Is objTable OrElse Not objParent.Columns.Contains(strName) Then Continue For
                    Dim strKey As String = objKey.ColumnName
                    Dim objType As Type = objParent.Columns(strName).DataType
                    objFilters.Add(Function(r)
                                       Dim objFound As DataRow = If(IsDBNull(r(strKey)), Nothing, objParent.Rows.Find(r(strKey)))
                                       Return objFound IsNot Nothing AndAlso CompareCell(objFound(strName), objValue, objType) = 0
                                   End Function)
                    Exit For
                Next
                ' Else the ID of another table: one of its rows that belongs to the row (GetAuditBatchGroups' intAuditBatchID).
                Dim objKeyed As DataTable = mobjStore.TableWithKey(strName)
                Dim objTest As Func(Of DataRow, Boolean) = If(objFilters.Count > intCount OrElse objKeyed Is Nothing, Nothing, QueryFilterTest(objTable, New BridaLin.clsQueryFilter With {.QueryFilterCategory = objKeyed.TableName, .ColumnName = strName, .Operator = "=", .Value = {objValue}}))
                If objTest IsNot Nothing Then objFilters.Add(objTest)
            End If
        Next
        If objAnyOf.Count > 0 Then objFilters.Add(Function(r) objAnyOf.Any(Function(c) CompareCell(r(c), True, GetType(Boolean)) = 0))
        If objFixed IsNot Nothing Then
            For Each objPair As KeyValuePair(Of String, String) In objFixed
                If Not objTable.Columns.Contains(objPair.Key) Then Continue For
                Dim strColumn As String = objPair.Key
                Dim strValue As String = objPair.Value
                Dim objType As Type = objTable.Columns(strColumn).DataType
                objFilters.Add(Function(r) CompareCell(r(strColumn), strValue, objType) = 0)
            Next
        End If
        Return objFilters
    End Function

    ''' <summary>The company, subscriber and clsQueryFilter tests kept by IFilterSessions.ApplyFilters.</summary>
    Private Function SessionFilters(ByVal objTable As DataTable, ByVal objSessionID As Object) As List(Of Func(Of DataRow, Boolean))
        Dim objFilters As New List(Of Func(Of DataRow, Boolean))
        Dim objSession As DataRow = mobjStore.Data.Tables("FilterSessions").Rows.Find(objSessionID)
        If objSession Is Nothing Then Return objFilters
        For Each strColumn As String In {"CompanyID", "SubscriberID"}
            Dim objValue As Object = objSession(strColumn)
            If IsEmpty(objValue) OrElse Not objTable.Columns.Contains(strColumn) Then Continue For
            Dim strName As String = strColumn
            objFilters.Add(Function(r) CompareCell(r(strName), objValue, GetType(Integer)) = 0)
        Next
        For Each objRow As DataRow In mobjStore.Data.Tables("FilterSessionFilters").Select("FilterSessionID = " & CLng(objSessionID), "Sequence")
            Dim objTest As Func(Of DataRow, Boolean) = QueryFilterTest(objTable, BridaLin.clsQueryFilter.CreateFromXML(CStr(objRow("FilterXML"))))
            If objTest IsNot Nothing Then objFilters.Add(objTest)
        Next
        Return objFilters
    End Function

    ''' <summary>Categories of clsQueryFilters that name rows of one kind: {table, column, value}.</summary>
    Private Shared ReadOnly mstrFilterKinds As New Dictionary(Of String, String()) From {
        {"Pickup", {"LoadStops", "PickupOrDropoff", "P"}}, {"Dropoff", {"LoadStops", "PickupOrDropoff", "D"}}, {"Stop", {"LoadStops"}},
        {"CustomerInvoice", {"LoadInvoices", "LoadInvoiceType", "Charge"}}, {"CarrierInvoice", {"LoadInvoices", "LoadInvoiceType", "Cost"}}}

    ''' <summary>
    ''' The test of a clsQueryFilter on a row of objTable, Nothing where no table holds its column.
    ''' The first words of its category name the table whose rows hold the column (or a kind of
    ''' them: Pickup, Dropoff, Stop stops, CustomerInvoice, CarrierInvoice bills): objTable's own row,
    ''' or the rows of another that carry its ID, that it points at (a parent of the store's relations
    ''' it has none of, an order's load: no test) or that share its parent (the orders of a freight
    ''' bill's load); without a category, objTable's or those of the
    ''' tables the store relates to it. The words after the table's name name the column with it
    ''' (StopContact\ContactCode: StopContactCode, CarrierInvoiceAgent\ContactCode: AgentContactCode,
    ''' else a column ending so: CostAgentContactCode); a date tests its ...Int column where there is one.
    ''' </summary>
    Private Function QueryFilterTest(ByVal objTable As DataTable, ByVal objFilter As BridaLin.clsQueryFilter) As Func(Of DataRow, Boolean)
        Dim strColumn As String = If(objFilter.ColumnName, "").Split("."c).Last.Trim("[]".ToCharArray)
        Dim bDate As Boolean = objFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate
        ' A blank date box gives the date 0: no test.
        If If(objFilter.Value, New Object() {}).All(Function(v) bDate AndAlso IsEmpty(v)) Then Return Nothing
        Dim strWords() As String = Regex.Matches(If(objFilter.QueryFilterCategory, ""), "[A-Z][a-z0-9]*").Cast(Of Match).Select(Function(m) m.Value).ToArray
        Dim objTables() As DataTable = {objTable}
        Dim strKind() As String = Nothing
        Dim intNamed As Integer
        For intNamed = strWords.Length To 1 Step -1
            Dim strName As String = String.Concat(strWords.Take(intNamed))
            strKind = If(mstrFilterKinds.ContainsKey(strName), mstrFilterKinds(strName), Nothing)
            Dim objNamed As DataTable = If(strKind Is Nothing, mobjStore.FindTable(strName), mobjStore.Data.Tables(strKind(0)))
            If objNamed IsNot Nothing Then
                objTables = {objNamed}
                Exit For
            End If
        Next
        If strWords.Length = 0 AndAlso Not objTable.Columns.Contains(strColumn) Then objTables = objTable.ChildRelations.Cast(Of DataRelation).Select(Function(r) r.ChildTable).Concat(objTable.ParentRelations.Cast(Of DataRelation).Select(Function(r) r.ParentTable)).ToArray
        Dim strNames As New List(Of String)
        For intFrom As Integer = 0 To intNamed
            If intNamed < strWords.Length Then strNames.Add(Regex.Replace(String.Concat(strWords.Skip(intFrom)) & "|" & strColumn, "([A-Z][a-z0-9]*)\|\1|\|", "$1"))
        Next
        If strNames.Count = 0 Then strNames.Add(strColumn)
        Dim objTests As New List(Of Func(Of DataRow, Boolean))
        For Each objOther As DataTable In objTables
            Dim objColumns As String() = objOther.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray
            Dim strCell As String = strNames.Select(Function(n) If(objColumns.FirstOrDefault(Function(c) bDate AndAlso c.StartsWith(n) AndAlso c.EndsWith("Int")), objColumns.Where(Function(c) c = n OrElse (n <> strColumn AndAlso c.EndsWith(n))).OrderBy(Function(c) c <> n).FirstOrDefault)).FirstOrDefault(Function(c) c IsNot Nothing)
            Dim strLink As String = {clsStore.IDColumn(objTable), clsStore.IDColumn(objOther)}.Concat(objTable.ParentRelations.Cast(Of DataRelation).SelectMany(Function(r) r.ChildColumns)).Where(Function(c) c IsNot Nothing AndAlso objTable.Columns.Contains(c.ColumnName) AndAlso objOther.Columns.Contains(c.ColumnName)).Select(Function(c) c.ColumnName).FirstOrDefault
            If strCell Is Nothing OrElse (objOther IsNot objTable AndAlso strLink Is Nothing) Then Continue For
            Dim objRows As DataTable = objOther
            Dim objType As Type = objOther.Columns(strCell).DataType
            Dim bParent As Boolean = objTable.ParentRelations.Cast(Of DataRelation).Any(Function(r) r.ParentTable Is objRows)
            Dim strTest() As String = strKind
            Dim Matches As Func(Of DataRow, Boolean) = Function(o) (strTest Is Nothing OrElse strTest.Length = 1 OrElse o(strTest(1)).ToString = strTest(2)) AndAlso FilterMatches(o(strCell), objType, objFilter)
            If objOther Is objTable Then
                objTests.Add(Matches)
            Else
                objTests.Add(Function(r) If(IsEmpty(r(strLink)), bParent, objRows.Select(strLink & " = " & CLng(r(strLink))).Any(Matches)))
            End If
        Next
        If objTests.Count = 0 Then Return Nothing
        Return Function(r) objTests.Any(Function(f) f(r))
    End Function

    ''' <summary>
    ''' The rows of the plan's tables that pass the filters. A later table keeps only the rows that
    ''' carry the ID of a row chosen in an earlier one. A key argument of 0 or -1 of the first table (not in a search)
    ''' asks a method named for one record (GetContact, GetLoad) for a new record: every table comes
    ''' back empty; a method named for the table (GetBankAccounts, GetFollowupLoads) lists every row.
    ''' </summary>
    Private Function Query(ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg), ByVal bSearch As Boolean) As DataSet
        Dim objResult As New DataSet
        Dim bNew As Boolean = False
        If objPlan.Tables.Count > 0 AndAlso clsStore.IDColumn(objPlan.Tables(0)) IsNot Nothing Then
            Dim objKey As Object = Arg(objArgs, clsStore.IDColumn(objPlan.Tables(0)).ColumnName)
            Dim strNoun As String = Regex.Replace(objPlan.Noun, "(By|For|To|From|With)[A-Z].*$", "")
            bNew = Not bSearch AndAlso IsNumber(objKey) AndAlso (CDec(objKey) = 0 OrElse CDec(objKey) = -1) AndAlso Not (objPlan.Noun.StartsWith(objPlan.Tables(0).TableName) OrElse strNoun.EndsWith(objPlan.Tables(0).TableName))
        End If
        Dim objChosen As New Dictionary(Of String, HashSet(Of String))
        For intTable As Integer = 0 To objPlan.Tables.Count - 1
            Dim objTable As DataTable = objPlan.Tables(intTable)
            Dim objOut As DataTable = objTable.Clone
            If objPlan.TableNames.ContainsKey(objTable) Then objOut.TableName = objPlan.TableNames(objTable)
            Dim objID As DataColumn = clsStore.IDColumn(objTable)
            If objPlan.Aliases.ContainsKey(intTable) Then
                ' Alias=Table/Column: the rows of Table whose key the first table's Column holds.
                objOut.TableName = objPlan.Aliases(intTable)(0)
                Dim strColumn As String = objPlan.Aliases(intTable)(1)
                If objResult.Tables.Count > 0 AndAlso objResult.Tables(0).Columns.Contains(strColumn) AndAlso objID IsNot Nothing Then
                    For Each objRow As DataRow In objResult.Tables(0).Rows
                        Dim objFound As DataRow = If(IsDBNull(objRow(strColumn)), Nothing, objTable.Rows.Find(objRow(strColumn)))
                        If objFound IsNot Nothing Then objOut.ImportRow(objFound)
                    Next
                End If
                objResult.Tables.Add(objOut)
                Continue For
            End If
            If Not bNew Then
                Dim objFilters As List(Of Func(Of DataRow, Boolean)) = Filters(objTable, objArgs, objPlan.Fixed, bSearch)
                For Each objPair As KeyValuePair(Of String, HashSet(Of String)) In objChosen
                    If Not objTable.Columns.Contains(objPair.Key) OrElse (objID IsNot Nothing AndAlso objID.ColumnName = objPair.Key) Then Continue For
                    Dim strColumn As String = objPair.Key
                    Dim objKeys As HashSet(Of String) = objPair.Value
                    objFilters.Add(Function(r) objKeys.Contains(r(strColumn).ToString))
                Next
                For Each objRow As DataRow In objTable.Rows
                    If objFilters.All(Function(f) f(objRow)) Then objOut.ImportRow(objRow)
                Next
            End If
            If objID IsNot Nothing AndAlso Not objChosen.ContainsKey(objID.ColumnName) Then
                objChosen(objID.ColumnName) = New HashSet(Of String)(objOut.Rows.Cast(Of DataRow).Select(Function(r) r(objID.ColumnName).ToString))
            End If
            If Not objResult.Tables.Contains(objOut.TableName) Then objResult.Tables.Add(objOut)
        Next
        ' +Table/Column: the first table's empty columns take the values of the same-named columns of
        ' the row of Table whose key its Column holds.
        For Each strJoin As String() In objPlan.Joins
            If objResult.Tables.Count = 0 OrElse Not objResult.Tables(0).Columns.Contains(strJoin(1)) Then Continue For
            Dim objFrom As DataTable = mobjStore.Data.Tables(strJoin(0))
            For Each objRow As DataRow In objResult.Tables(0).Rows
                Dim objFound As DataRow = If(IsDBNull(objRow(strJoin(1))), Nothing, objFrom.Rows.Find(objRow(strJoin(1))))
                If objFound Is Nothing Then Continue For
                For Each objColumn As DataColumn In objResult.Tables(0).Columns
                    If IsDBNull(objRow(objColumn)) AndAlso objFrom.Columns.Contains(objColumn.ColumnName) Then SetValue(objRow, objColumn.ColumnName, objFound(objColumn.ColumnName))
                Next
            Next
        Next
        Present(objResult)
        For Each strColumn As String In objPlan.Omitted.Where(Function(c) objResult.Tables.Count > 0 AndAlso objResult.Tables(0).Columns.Contains(c))
            objResult.Tables(0).Columns.Remove(strColumn)
        Next
        Return objResult
    End Function

    ''' <summary>
    ''' A Count (map line "Count: Table; Column1, Column2"): the rows chosen, one per distinct value
    ''' of the columns named (in their order), each with XCount (X: the table's name less its final s),
    ''' the number of rows of that value.
    ''' </summary>
    Private Function Count(ByVal objPlan As clsPlan, ByVal objDS As DataSet) As DataSet
        Dim objRows As DataTable = objDS.Tables(0)
        Dim objOut As New DataTable(objRows.TableName)
        For Each strColumn As String In objPlan.GroupBy
            objOut.Columns.Add(strColumn, objRows.Columns(strColumn).DataType)
        Next
        objOut.Columns.Add(Regex.Replace(objRows.TableName, "s$", "") & "Count", GetType(Integer))
        For Each objGroup In objRows.Rows.Cast(Of DataRow).GroupBy(Function(r) String.Join(vbTab, objPlan.GroupBy.Select(Function(c) r(c).ToString))).OrderBy(Function(g) g.Key, StringComparer.Ordinal)
            objOut.Rows.Add(objPlan.GroupBy.Select(Function(c) objGroup.First()(c)).Concat({CObj(objGroup.Count)}).ToArray)
        Next
        Dim objResult As New DataSet
        objResult.Tables.Add(objOut)
        Return objResult
    End Function

    ''' <summary>
    ''' Readies rows for the client: a computed column (its schema's expression) goes out as plain
    ''' values the client may change; an empty column named like a key column's table's column is
    ''' filled from that table (CompanyID gives CompanyName, BillToContactID gives BillToContactCode
    ''' from Contacts.ContactCode); XScreenID takes the value of XID and becomes the key where the
    ''' table has one; the store's relations between the tables come along.
    ''' </summary>
    Private Sub Present(ByVal objDS As DataSet)
        For Each objOut As DataTable In objDS.Tables
            For Each objColumn As DataColumn In objOut.Columns.Cast(Of DataColumn).Where(Function(c) c.Expression <> "").ToArray
                Dim objValues() As Object = objOut.Rows.Cast(Of DataRow).Select(Function(r) r(objColumn)).ToArray
                objColumn.Expression = ""
                objColumn.ReadOnly = False
                For intRow As Integer = 0 To objValues.Length - 1
                    objOut.Rows(intRow)(objColumn) = objValues(intRow)
                Next
            Next
            For Each objColumn As DataColumn In objOut.Columns.Cast(Of DataColumn).ToArray
                If Not objColumn.ColumnName.EndsWith("ID") Then Continue For
                For Each objParent As DataTable In mobjStore.Data.Tables
                    If objParent.PrimaryKey.Length <> 1 Then Continue For
                    Dim strKey As String = objParent.PrimaryKey(0).ColumnName
                    If strKey.Length < 4 OrElse Not objColumn.ColumnName.EndsWith(strKey) Then Continue For
                    Dim strPrefix As String = objColumn.ColumnName.Substring(0, objColumn.ColumnName.Length - strKey.Length)
                    If objParent.TableName = objOut.TableName AndAlso strPrefix = "" Then Continue For
                    For Each objParentColumn As DataColumn In objParent.Columns
                        Dim strTarget As String = strPrefix & objParentColumn.ColumnName
                        If objParentColumn.ColumnName = strKey OrElse Not objParentColumn.ColumnName.StartsWith(strKey.Substring(0, strKey.Length - 2)) OrElse Not objOut.Columns.Contains(strTarget) Then Continue For
                        For Each objRow As DataRow In objOut.Rows
                            If Not IsDBNull(objRow(strTarget)) OrElse IsDBNull(objRow(objColumn)) Then Continue For
                            Dim objFound As DataRow = Nothing
                            Try
                                objFound = objParent.Rows.Find(objRow(objColumn))
                            Catch
                            End Try
                            If objFound IsNot Nothing Then SetValue(objRow, strTarget, objFound(objParentColumn))
                        Next
                    Next
                Next
            Next
            For Each objColumn As DataColumn In objOut.Columns
                Dim strID As String = Regex.Replace(objColumn.ColumnName, "ScreenID$", "ID")
                If strID = objColumn.ColumnName OrElse Not objOut.Columns.Contains(strID) Then Continue For
                For Each objRow As DataRow In objOut.Rows
                    If Not IsDBNull(objRow(strID)) Then SetValue(objRow, objColumn.ColumnName, objRow(strID))
                Next
            Next
            Dim objID As DataColumn = clsStore.IDColumn(objOut)
            If objID IsNot Nothing AndAlso objOut.Columns.Contains(Regex.Replace(objID.ColumnName, "ID$", "ScreenID")) Then
                Try
                    objOut.PrimaryKey = {objOut.Columns(Regex.Replace(objID.ColumnName, "ID$", "ScreenID"))}
                    objID.AllowDBNull = True
                Catch
                End Try
            End If
        Next
        For Each objRelation As DataRelation In mobjStore.Data.Relations
            If Not (objDS.Tables.Contains(objRelation.ParentTable.TableName) AndAlso objDS.Tables.Contains(objRelation.ChildTable.TableName)) Then Continue For
            Try
                objDS.Relations.Add(objRelation.RelationName,
                    objRelation.ParentColumns.Select(Function(c) objDS.Tables(objRelation.ParentTable.TableName).Columns(c.ColumnName)).ToArray,
                    objRelation.ChildColumns.Select(Function(c) objDS.Tables(objRelation.ChildTable.TableName).Columns(c.ColumnName)).ToArray, False)
            Catch
            End Try
        Next
        objDS.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The answer in the form of the method's return type: the DataSet, its first table, whether it
    ''' has rows, the value of the column the method names (GetNextCheckNumber: NextCheckNumber) or
    ''' the row's ID, a list; GetNew/GetUnique...ID gives the next ID of the table keyed by it.
    ''' </summary>
    Private Function Shape(ByVal objMethod As MethodInfo, ByVal objPlan As clsPlan, ByVal objDS As DataSet) As Object
        Dim objType As Type = objMethod.ReturnType
        Dim bRows As Boolean = objDS IsNot Nothing
        If objDS Is Nothing Then
            objDS = New DataSet
            For Each objTable As DataTable In objPlan.Tables
                objDS.Tables.Add(objTable.Clone)
            Next
            Present(objDS)
        End If
        If objDS.Tables.Count = 0 Then objDS.Tables.Add(If(objPlan.Noun = "", objMethod.Name, objPlan.Noun))
        Dim objFirst As DataTable = objDS.Tables(0)
        Dim objRow As DataRow = If(objFirst.Rows.Count > 0, objFirst.Rows(0), Nothing)
        Dim objID As DataColumn = clsStore.IDColumn(objFirst)
        If objType Is GetType(Void) Then Return Nothing
        If objType Is GetType(DataSet) Then Return objDS
        If objType Is GetType(DataTable) Then Return objFirst
        If objType Is GetType(Boolean) Then Return If(bRows, objRow IsNot Nothing Xor objMethod.Name.Contains("Unique"), True)
        If objType Is GetType(Byte()) Then
            Dim objBytes As DataColumn = objFirst.Columns.Cast(Of DataColumn).FirstOrDefault(Function(c) c.DataType Is GetType(Byte()))
            Return If(objRow Is Nothing OrElse objBytes Is Nothing OrElse IsDBNull(objRow(objBytes)), New Byte() {}, objRow(objBytes))
        End If
        If objType.IsArray Then
            Dim strColumn As String = If(objFirst.Columns.Contains(objPlan.Noun), objPlan.Noun, If(objID IsNot Nothing, objID.ColumnName, ""))
            Dim objList As New ArrayList
            If strColumn <> "" AndAlso GetType(IConvertible).IsAssignableFrom(objType.GetElementType) Then
                For Each objListRow As DataRow In objFirst.Rows
                    If Not IsDBNull(objListRow(strColumn)) Then objList.Add(Convert.ChangeType(objListRow(strColumn), objType.GetElementType))
                Next
            End If
            Return objList.ToArray(objType.GetElementType)
        End If
        Dim objValue As Object = Nothing
        Dim objNew As Match = Regex.Match(objPlan.Noun, "^(New|Next|Unique)(\w+ID)$")
        If objNew.Success AndAlso objType.IsValueType Then
            Dim objKeyed As DataTable = mobjStore.TableWithKey(objNew.Groups(2).Value)
            objValue = If(objKeyed Is Nothing, 0, mobjStore.NextID(objKeyed))
        ElseIf objRow IsNot Nothing AndAlso objFirst.Columns.Contains(objPlan.Noun) Then
            objValue = objRow(objPlan.Noun)
        ElseIf objRow IsNot Nothing AndAlso objID IsNot Nothing AndAlso objType IsNot GetType(String) Then
            objValue = objRow(objID)
        End If
        If objType Is GetType(String) Then Return If(objValue Is Nothing OrElse IsDBNull(objValue), "", CStr(objValue))
        If objType.IsValueType Then
            If objValue Is Nothing OrElse IsDBNull(objValue) Then Return Activator.CreateInstance(objType)
            Return Convert.ChangeType(objValue, objType)
        End If
        Return Nothing
    End Function

#End Region

#Region "Save and Delete"

    ''' <summary>
    ''' Merges the DataSet arguments, or, with fixed values in the map line, sets them on the rows
    ''' the arguments select, or stores one row of the first table from the scalar arguments; removes
    ''' the IDs of the Delete... integer arrays; writes the store; returns the saved ID (as text, the
    ''' argument the method names where it has one: SaveZipCode gives strZipCode).
    ''' </summary>
    Private Function Save(ByVal objMethod As MethodInfo, ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg)) As Object
        Dim lngID As Long = 0
        Dim objSaved As DataSet = Nothing
        For Each objArg As clsArg In objArgs
            If TypeOf objArg.Value Is DataSet Then
                Dim lngSavedID As Long = SaveDataSet(CType(objArg.Value, DataSet), objPlan, objArgs)
                If objSaved Is Nothing Then
                    objSaved = CType(objArg.Value, DataSet)
                    lngID = lngSavedID
                End If
            End If
        Next
        If objSaved Is Nothing AndAlso objPlan.Tables.Count > 0 Then
            If objPlan.Fixed.Count > 0 Then
                Dim objFilters As List(Of Func(Of DataRow, Boolean)) = Filters(objPlan.Tables(0), objArgs, Nothing, False)
                If objFilters.Count > 0 Then
                    For Each objRow As DataRow In objPlan.Tables(0).Rows
                        If Not objFilters.All(Function(f) f(objRow)) Then Continue For
                        For Each objPair As KeyValuePair(Of String, String) In objPlan.Fixed
                            If objRow.Table.Columns.Contains(objPair.Key) Then SetValue(objRow, objPair.Key, objPair.Value)
                        Next
                    Next
                End If
            Else
                lngID = SaveRow(objPlan.Tables(0), objArgs)
                SaveListRows(objPlan, objArgs, lngID)
            End If
        End If
        For Each objArg As clsArg In objArgs
            If objArg.Name.StartsWith("Delete") AndAlso TypeOf objArg.Value Is Array Then DeleteIDs(objMethod, objArg)
        Next
        mobjStore.Persist()
        Dim objType As Type = objMethod.ReturnType
        If objType Is GetType(Void) Then Return Nothing
        If objType Is GetType(Integer()) AndAlso objSaved IsNot Nothing Then Return objPlan.Tables.Select(Function(t) If(clsStore.IDColumn(t) IsNot Nothing AndAlso objSaved.Tables.Contains(t.TableName) AndAlso objSaved.Tables(t.TableName).Rows.Count > 0, CInt(If(objSaved.Tables(t.TableName).Rows(0)(clsStore.IDColumn(t).ColumnName), 0)), 0)).ToArray
        If objType Is GetType(DataSet) AndAlso objSaved Is Nothing AndAlso lngID <> 0 Then Return Query(New clsPlan With {.Tables = {objPlan.Tables(0)}.ToList}, New List(Of clsArg) From {New clsArg With {.Name = clsStore.IDColumn(objPlan.Tables(0)).ColumnName, .Value = lngID}}, False)
        If objType Is GetType(DataSet) Then Return objSaved
        If objType Is GetType(Boolean) Then Return True
        If objType Is GetType(String) Then Return If(TypeOf Arg(objArgs, objPlan.Noun) Is String, CStr(Arg(objArgs, objPlan.Noun)), lngID.ToString)
        If IsNumber(If(objType.IsValueType, Activator.CreateInstance(objType), Nothing)) Then Return Convert.ChangeType(lngID, objType)
        Return Nothing
    End Function

    ''' <summary>
    ''' For an integer array argument named for a column of a later table of the plan (intLoadIDs:
    ''' LoadID), stores a row of that table for each value, carrying the saved row's ID and the
    ''' other arguments that are its columns (CreateLoadGroup, AddLoadsToLoadGroup).
    ''' </summary>
    Private Sub SaveListRows(ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg), ByVal lngID As Long)
        Dim objMainID As DataColumn = clsStore.IDColumn(objPlan.Tables(0))
        For Each objArg As clsArg In objArgs.Where(Function(a) TypeOf a.Value Is Integer() AndAlso Not a.Name.StartsWith("Delete")).ToList
            Dim strColumn As String = Regex.Replace(objArg.Name, "s$", "")
            For Each objTable As DataTable In objPlan.Tables.Skip(1).Where(Function(t) t.Columns.Contains(strColumn))
                For Each objValue As Object In CType(objArg.Value, Array)
                    Dim objRowArgs As List(Of clsArg) = objArgs.Where(Function(a) a IsNot objArg).ToList
                    objRowArgs.Add(New clsArg With {.Name = strColumn, .Value = objValue})
                    If objMainID IsNot Nothing Then objRowArgs.Add(New clsArg With {.Name = objMainID.ColumnName, .Value = lngID})
                    SaveRow(objTable, objRowArgs)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Stores one row from the arguments named as its columns (the acting strUserName is only
    ''' stamped, see Stamp): the row with the given key, or a new one with the next ID, which
    ''' the row another key argument names records where it has an empty column for it (a new
    ''' driver of intEmployeeID becomes Employees.DriverID).
    ''' </summary>
    Private Function SaveRow(ByVal objTable As DataTable, ByVal objArgs As List(Of clsArg)) As Long
        Dim objValues As New Dictionary(Of String, Object)
        For Each objArg As clsArg In objArgs
            If (IsScalar(objArg.Value) OrElse TypeOf objArg.Value Is Byte()) AndAlso Not String.Equals(objArg.Name, "UserName", StringComparison.OrdinalIgnoreCase) AndAlso objTable.Columns.Contains(objArg.Name) Then objValues(objTable.Columns(objArg.Name).ColumnName) = objArg.Value
        Next
        Dim objID As DataColumn = clsStore.IDColumn(objTable)
        Dim objRow As DataRow = Nothing
        If objID IsNot Nothing AndAlso objValues.ContainsKey(objID.ColumnName) AndAlso IsNewID(objValues(objID.ColumnName)) Then
            objValues.Remove(objID.ColumnName)
        ElseIf objTable.PrimaryKey.Length > 0 AndAlso objTable.PrimaryKey.All(Function(c) objValues.ContainsKey(c.ColumnName)) Then
            objRow = objTable.Rows.Find(objTable.PrimaryKey.Select(Function(c) objValues(c.ColumnName)).ToArray)
        End If
        Dim bNew As Boolean = objRow Is Nothing
        If bNew Then
            objRow = objTable.NewRow
            If objID IsNot Nothing AndAlso Not objValues.ContainsKey(objID.ColumnName) Then SetValue(objRow, objID.ColumnName, mobjStore.NextID(objTable))
        End If
        For Each objPair As KeyValuePair(Of String, Object) In objValues
            SetValue(objRow, objPair.Key, objPair.Value)
        Next
        Stamp(objRow, Arg(objArgs, "UserName"), bNew)
        If bNew Then objTable.Rows.Add(objRow)
        If bNew AndAlso objID IsNot Nothing Then
            For Each objPair As KeyValuePair(Of String, Object) In objValues
                Dim objOwner As DataTable = If(objPair.Key.EndsWith("ID") AndAlso objPair.Key <> objID.ColumnName, mobjStore.TableWithKey(objPair.Key), Nothing)
                If objOwner Is Nothing OrElse objOwner Is objTable OrElse Not objOwner.Columns.Contains(objID.ColumnName) Then Continue For
                Dim objOwnerRow As DataRow = objOwner.Rows.Find(objPair.Value)
                If objOwnerRow IsNot Nothing AndAlso IsEmpty(objOwnerRow(objID.ColumnName)) Then SetValue(objOwnerRow, objID.ColumnName, objRow(objID))
            Next
        End If
        Return If(objID Is Nothing OrElse IsDBNull(objRow(objID)), 0, CLng(objRow(objID)))
    End Function

    ''' <summary>The acting user (strUserName) on a stored row: ModifiedBy, LastModifiedBy, UpdatedBy each
    ''' time; on a new row, empty CreatedBy/CreatedUserName take it and an empty CreatedDate the time.</summary>
    Private Shared Sub Stamp(ByVal objRow As DataRow, ByVal objUser As Object, ByVal bNew As Boolean)
        For Each strColumn As String In {"ModifiedBy", "LastModifiedBy", "UpdatedBy", "CreatedBy", "CreatedUserName", "CreatedDate"}
            If Not objRow.Table.Columns.Contains(strColumn) OrElse (strColumn.StartsWith("Created") AndAlso Not (bNew AndAlso IsDBNull(objRow(strColumn)))) Then Continue For
            If strColumn = "CreatedDate" Then
                SetValue(objRow, strColumn, Now)
            ElseIf objUser IsNot Nothing Then
                SetValue(objRow, strColumn, objUser)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Merges a DataSet into the store by table name (only the tables of the method's map line when
    ''' it has one; a table or column the store lacks is added):
    ''' a row whose ID is empty or not above 0 gets the next ID, and the rows that carry its old key,
    ''' its XScreenID or hang under it by a relation take the new one; rows of the other tables with an
    ''' empty key of the record saved (the one row of the plan's first table) take its key; deleted
    ''' rows are removed; tables a map line names as aliases are not stored; the
    ''' call's other arguments named as columns (intCompanyID) fill the rows' empty cells of that name.
    ''' Returns the ID of the first row of the plan's first table (else of the DataSet's first).
    ''' </summary>
    Private Function SaveDataSet(ByVal objDS As DataSet, ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg)) As Long
        objDS.EnforceConstraints = False
        For Each objTable As DataTable In objDS.Tables.Cast(Of DataTable).Where(Function(t) Not mobjStore.Data.Tables.Contains(t.TableName) AndAlso mobjStore.IsAlias(t.TableName)).ToArray
            objDS.Tables.Remove(objTable)
        Next
        Dim objTables As List(Of DataTable) = objDS.Tables.Cast(Of DataTable).Where(Function(t) Not objPlan.Mapped OrElse objPlan.Tables.Any(Function(p) p.TableName = t.TableName)).ToList
        For Each objTable As DataTable In objTables
            Dim objNewID As DataColumn = If(mobjStore.Data.Tables.Contains(objTable.TableName), clsStore.IDColumn(mobjStore.Data.Tables(objTable.TableName)), Nothing)
            For Each objArg As clsArg In objArgs.Where(Function(a) IsScalar(a.Value) AndAlso Not IsEmpty(a.Value) AndAlso Not String.Equals(a.Name, "UserName", StringComparison.OrdinalIgnoreCase) AndAlso objTable.Columns.Contains(a.Name))
                For Each objRow As DataRow In objTable.Rows
                    ' A new row is stored under the calling company and subscriber.
                    Dim bNew As Boolean = objNewID IsNot Nothing AndAlso objTable.Columns.Contains(objNewID.ColumnName) AndAlso (objArg.Name = "CompanyID" OrElse objArg.Name = "SubscriberID") AndAlso objRow.RowState <> DataRowState.Deleted AndAlso (IsNewID(objRow(objNewID.ColumnName)) OrElse objNewID.Table.Rows.Find(objRow(objNewID.ColumnName)) Is Nothing)
                    If objRow.RowState <> DataRowState.Deleted AndAlso (IsDBNull(objRow(objArg.Name)) OrElse bNew) Then SetValue(objRow, objArg.Name, objArg.Value)
                Next
            Next
        Next
        For Each objTable As DataTable In objTables
            If Not mobjStore.Data.Tables.Contains(objTable.TableName) Then
                Dim objNew As DataTable = mobjStore.Data.Tables.Add(objTable.TableName)
                For Each objColumn As DataColumn In objTable.Columns
                    objNew.Columns.Add(objColumn.ColumnName, objColumn.DataType)
                Next
                objNew.PrimaryKey = objTable.PrimaryKey.Select(Function(c) objNew.Columns(If(objNew.Columns.Contains(Regex.Replace(c.ColumnName, "ScreenID$", "ID")), Regex.Replace(c.ColumnName, "ScreenID$", "ID"), c.ColumnName))).ToArray
            End If
            Dim objStored As DataTable = mobjStore.Data.Tables(objTable.TableName)
            For Each objColumn As DataColumn In objTable.Columns
                If Not objStored.Columns.Contains(objColumn.ColumnName) Then objStored.Columns.Add(objColumn.ColumnName, objColumn.DataType)
            Next
        Next
        For Each objTable As DataTable In objTables
            Dim objStored As DataTable = mobjStore.Data.Tables(objTable.TableName)
            Dim objID As DataColumn = clsStore.IDColumn(objStored)
            If objID Is Nothing OrElse Not objTable.Columns.Contains(objID.ColumnName) Then Continue For
            For Each objRow As DataRow In objTable.Rows
                If objRow.RowState = DataRowState.Deleted OrElse Not IsNewID(objRow(objID.ColumnName)) Then Continue For
                Dim objFollowers As List(Of DataRow) = Followers(objDS, objRow, objID.ColumnName, objTable.Rows.Cast(Of DataRow).Count(Function(r) r.RowState <> DataRowState.Deleted AndAlso IsNewID(r(objID.ColumnName))) = 1)
                Dim lngNext As Long = mobjStore.NextID(objStored)
                SetValue(objRow, objID.ColumnName, lngNext)
                For Each objFollower As DataRow In objFollowers
                    SetValue(objFollower, objID.ColumnName, lngNext)
                Next
            Next
        Next
        Dim objRecord As DataTable = If(objPlan.Tables.Count > 0 AndAlso objDS.Tables.Contains(objPlan.Tables(0).TableName), objDS.Tables(objPlan.Tables(0).TableName), Nothing)
        Dim objRecordID As DataColumn = If(objRecord Is Nothing, Nothing, clsStore.IDColumn(objPlan.Tables(0)))
        If objRecordID IsNot Nothing AndAlso objRecord.Columns.Contains(objRecordID.ColumnName) AndAlso objRecord.Rows.Cast(Of DataRow).Count(Function(r) r.RowState <> DataRowState.Deleted) = 1 Then
            Dim objRecordRow As DataRow = objRecord.Rows.Cast(Of DataRow).First(Function(r) r.RowState <> DataRowState.Deleted)
            For Each objTable As DataTable In objTables
                If objTable Is objRecord OrElse Not objTable.Columns.Contains(objRecordID.ColumnName) Then Continue For
                For Each objRow As DataRow In objTable.Rows
                    If objRow.RowState <> DataRowState.Deleted AndAlso IsDBNull(objRow(objRecordID.ColumnName)) Then SetValue(objRow, objRecordID.ColumnName, objRecordRow(objRecordID.ColumnName))
                Next
            Next
        End If
        For Each objTable As DataTable In objTables
            Dim objStored As DataTable = mobjStore.Data.Tables(objTable.TableName)
            Dim objKey() As DataColumn = objStored.PrimaryKey
            If objKey.Length = 0 Then
                For Each objRow As DataRow In objTable.Rows
                    If objRow.RowState = DataRowState.Added Then objStored.Rows.Add(objTable.Columns.Cast(Of DataColumn).Where(Function(c) objStored.Columns.Contains(c.ColumnName)).Select(Function(c) objRow(c)).ToArray)
                Next
                Continue For
            End If
            If Not objKey.All(Function(c) objTable.Columns.Contains(c.ColumnName)) Then Continue For
            For Each objRow As DataRow In objTable.Rows
                Dim objVersion As DataRowVersion = If(objRow.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                Dim objKeyValues() As Object = objKey.Select(Function(c) objRow(c.ColumnName, objVersion)).ToArray
                If objKeyValues.Any(Function(v) IsDBNull(v)) Then Continue For
                Dim objFound As DataRow = objStored.Rows.Find(objKeyValues)
                If objRow.RowState = DataRowState.Deleted Then
                    If objFound IsNot Nothing Then objFound.Delete()
                    Continue For
                End If
                If objFound Is Nothing Then objFound = objStored.NewRow
                For Each objColumn As DataColumn In objTable.Columns
                    If objStored.Columns.Contains(objColumn.ColumnName) Then SetValue(objFound, objColumn.ColumnName, objRow(objColumn))
                Next
                Stamp(objFound, Arg(objArgs, "UserName"), objFound.RowState = DataRowState.Detached)
                If objFound.RowState = DataRowState.Detached Then objStored.Rows.Add(objFound)
            Next
        Next
        Dim strMain As String = If(objPlan.Tables.Count > 0 AndAlso objDS.Tables.Contains(objPlan.Tables(0).TableName), objPlan.Tables(0).TableName, If(objDS.Tables.Count > 0, objDS.Tables(0).TableName, ""))
        Dim lngID As Long = 0
        If strMain <> "" Then
            Dim objMainID As DataColumn = clsStore.IDColumn(mobjStore.Data.Tables(strMain))
            Dim objMain As DataRow = objDS.Tables(strMain).Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r.RowState <> DataRowState.Deleted)
            If objMainID IsNot Nothing AndAlso objMain IsNot Nothing AndAlso Not IsDBNull(objMain(objMainID.ColumnName)) Then lngID = CLng(objMain(objMainID.ColumnName))
        End If
        objDS.AcceptChanges()
        Return lngID
    End Function

    ''' <summary>The rows of the other tables that carry a new row's key: by its old key (below 0, or
    ''' also empty or 0 when it is its table's only new row), by its XScreenID, or as its children
    ''' through the DataSet's relations.</summary>
    Private Shared Function Followers(ByVal objDS As DataSet, ByVal objParent As DataRow, ByVal strKey As String, ByVal bOnlyNew As Boolean) As List(Of DataRow)
        Dim objFollowers As New List(Of DataRow)
        Dim strScreen As String = Regex.Replace(strKey, "ID$", "ScreenID")
        Dim objOld As Object = objParent(strKey)
        Dim objScreen As Object = If(objParent.Table.Columns.Contains(strScreen), objParent(strScreen), DBNull.Value)
        Dim bByOldKey As Boolean = bOnlyNew OrElse (IsNumber(objOld) AndAlso CDec(objOld) < 0)
        For Each objTable As DataTable In objDS.Tables
            If objTable Is objParent.Table OrElse Not objTable.Columns.Contains(strKey) Then Continue For
            For Each objRow As DataRow In objTable.Rows
                If objRow.RowState = DataRowState.Deleted Then Continue For
                If (Not IsDBNull(objScreen) AndAlso objTable.Columns.Contains(strScreen) AndAlso objScreen.Equals(objRow(strScreen))) OrElse
                   (bByOldKey AndAlso objOld.Equals(objRow(strKey))) Then objFollowers.Add(objRow)
            Next
        Next
        For Each objRelation As DataRelation In objParent.Table.ChildRelations
            If Not objRelation.ChildTable.Columns.Contains(strKey) Then Continue For
            For Each objChild As DataRow In objParent.GetChildRows(objRelation)
                If Not objFollowers.Contains(objChild) Then objFollowers.Add(objChild)
            Next
        Next
        Return objFollowers
    End Function

    ''' <summary>Removes the IDs of an integer array argument named Delete...: from the table its map
    ''' line "Contract.Method.parameter = Table" names, else the one keyed by the name (DeleteContactPersonIDs: ContactPersonID).</summary>
    Private Sub DeleteIDs(ByVal objMethod As MethodInfo, ByVal objArg As clsArg)
        Dim strTable As String = mobjStore.MapEntry(objMethod.DeclaringType.Name & "." & objMethod.Name & "." & objArg.ParamName)
        Dim objTable As DataTable = Nothing
        If strTable IsNot Nothing AndAlso mobjStore.Data.Tables.Contains(strTable) Then
            objTable = mobjStore.Data.Tables(strTable)
        Else
            Dim strNoun As String = Regex.Replace(objArg.Name.Substring(6), "(IDs|ID|s)$", "")
            objTable = If(mobjStore.TableWithKey(strNoun & "ID"), mobjStore.FindTable(strNoun))
        End If
        If objTable Is Nothing OrElse clsStore.IDColumn(objTable) Is Nothing Then Exit Sub
        For Each objValue As Object In CType(objArg.Value, Array)
            Dim objRow As DataRow = objTable.Rows.Find(objValue)
            If objRow IsNot Nothing Then objRow.Delete()
        Next
    End Sub

    ''' <summary>Removes the rows of the first table that the arguments select (none when no argument
    ''' applies), and the rows of the plan's later tables that carry their IDs.</summary>
    Private Function Delete(ByVal objMethod As MethodInfo, ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg)) As Object
        Dim objDeleted As New List(Of DataRow)
        Dim objChosen As New Dictionary(Of String, HashSet(Of String))
        For Each objTable As DataTable In objPlan.Tables
            Dim objFilters As List(Of Func(Of DataRow, Boolean)) = Filters(objTable, objArgs, objPlan.Fixed, False)
            Dim objID As DataColumn = clsStore.IDColumn(objTable)
            For Each objPair As KeyValuePair(Of String, HashSet(Of String)) In objChosen
                If Not objTable.Columns.Contains(objPair.Key) OrElse (objID IsNot Nothing AndAlso objID.ColumnName = objPair.Key) Then Continue For
                Dim strColumn As String = objPair.Key
                Dim objKeys As HashSet(Of String) = objPair.Value
                objFilters.Add(Function(r) objKeys.Contains(r(strColumn).ToString))
            Next
            If objFilters.Count = 0 Then Continue For
            Dim objRows As List(Of DataRow) = objTable.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso objFilters.All(Function(f) f(r))).ToList
            If objID IsNot Nothing AndAlso Not objChosen.ContainsKey(objID.ColumnName) Then objChosen(objID.ColumnName) = New HashSet(Of String)(objRows.Select(Function(r) r(objID).ToString))
            objDeleted.AddRange(objRows)
        Next
        For Each objRow As DataRow In objDeleted.Distinct
            objRow.Delete()
        Next
        If objDeleted.Count > 0 Then mobjStore.Persist()
        If objMethod.ReturnType Is GetType(Boolean) Then Return True
        If IsNumber(If(objMethod.ReturnType.IsValueType AndAlso objMethod.ReturnType IsNot GetType(Void), Activator.CreateInstance(objMethod.ReturnType), Nothing)) Then Return Convert.ChangeType(objDeleted.Distinct.Count, objMethod.ReturnType)
        Return Nothing
    End Function

    ''' <summary>
    ''' Copy...: stores the rows of the method's tables that the arguments select (as a Get chooses
    ''' them) again, intNumberOfCopies times (once without it), each row with a new ID and the new IDs
    ''' of the copied rows it carries; answers the new IDs of the first table's rows.
    ''' </summary>
    Private Function Copy(ByVal objPlan As clsPlan, ByVal objArgs As List(Of clsArg)) As Integer()
        Dim objSource As DataSet = Query(objPlan, objArgs.Where(Function(a) Not a.Name.StartsWith("Copy")).ToList, False)
        Dim objNewIDs As New List(Of Integer)
        For intCopy As Integer = 1 To Math.Max(1, CInt(If(Arg(objArgs, "NumberOfCopies"), 1)))
            Dim objMoved As New Dictionary(Of String, Dictionary(Of String, Long))
            For Each objTable As DataTable In objPlan.Tables
                Dim objID As DataColumn = clsStore.IDColumn(objTable)
                If objID Is Nothing OrElse Not objSource.Tables.Contains(objTable.TableName) Then Continue For
                objMoved(objID.ColumnName) = New Dictionary(Of String, Long)
                For Each objRow As DataRow In objSource.Tables(objTable.TableName).Rows
                    Dim objNew As DataRow = objTable.NewRow
                    For Each objColumn As DataColumn In objTable.Columns
                        If objRow.Table.Columns.Contains(objColumn.ColumnName) Then SetValue(objNew, objColumn.ColumnName, objRow(objColumn.ColumnName))
                    Next
                    objMoved(objID.ColumnName)(objRow(objID.ColumnName).ToString) = mobjStore.NextID(objTable)
                    For Each objPair As KeyValuePair(Of String, Dictionary(Of String, Long)) In objMoved
                        If objTable.Columns.Contains(objPair.Key) AndAlso objPair.Value.ContainsKey(objNew(objPair.Key).ToString) Then SetValue(objNew, objPair.Key, objPair.Value(objNew(objPair.Key).ToString))
                    Next
                    objTable.Rows.Add(objNew)
                    If objTable Is objPlan.Tables(0) Then objNewIDs.Add(CInt(objNew(objID)))
                Next
            Next
        Next
        mobjStore.Persist()
        Return objNewIDs.ToArray
    End Function

#End Region

#Region "Report documents"

    ''' <summary>
    ''' IReports.RunReport: makes the report's document and returns the URL it is served at. Its
    ''' tables come from the map line "IReports.RunReport.ReportKey", else from the key's name
    ''' (OpenInvoices: Invoices); its parameters (@LoadID...) select their rows as a Get's arguments
    ''' do. The document: one page (form feeds between) per row of the first table, headed by the
    ''' report's title and parameters, with that row's columns and the rows of the later tables that
    ''' carry its ID, one line each. A data extract (RunDataExtract) is the first table's rows as
    ''' comma-separated values under a line of the column names.
    ''' </summary>
    Private Function RunReport(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As String
        Dim strKey As String = CStr(If(Arg(objArgs, "ReportKey"), ""))
        Dim objPlan As clsPlan = PlanOf(objMethod, "Get" & strKey, "IReports.RunReport." & strKey)
        Dim objTitle As DataRow = mobjStore.Data.Tables("Reports").Rows.Cast(Of DataRow).Concat(mobjStore.Data.Tables("ReportGroupingLevels").Rows.Cast(Of DataRow)).FirstOrDefault(Function(r) r("ReportKey").ToString = strKey)
        Dim strHead As String = If(objTitle Is Nothing, strKey, objTitle("ReportTitle").ToString) & vbCrLf
        Dim objParams As New List(Of clsArg)
        For Each objRow As DataRow In CType(If(Arg(objArgs, "DSReportInfo"), Arg(objArgs, "DSParameters")), DataSet).Tables(0).Rows
            Dim objValue As Object = objRow("Value").ToString
            If objRow("Type").ToString = "Number" AndAlso IsNumeric(objValue) Then objValue = CDec(objValue)
            If objRow("Type").ToString = "Date" AndAlso IsDate(objValue) Then objValue = CDate(objValue)
            If IsEmpty(objValue) Then Continue For
            objParams.Add(New clsArg With {.ParamName = objRow("Name").ToString, .Name = objRow("Name").ToString.TrimStart("@"c), .Value = objValue})
            strHead &= objParams.Last.Name & ": " & objRow("Value").ToString & vbCrLf
        Next
        Dim objDS As DataSet = Query(objPlan, objParams, False)
        If objMethod.Name = "RunDataExtract" Then
            Dim objRows As DataTable = If(objDS.Tables.Count = 0, New DataTable, objDS.Tables(0))
            Return BOServer.Reports.Add(String.Join(vbCrLf, {String.Join(",", objRows.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))}.Concat(
                objRows.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) ChrW(34) & v.ToString.Replace(ChrW(34), ChrW(34) & ChrW(34)) & ChrW(34)))))) & vbCrLf)
        End If
        Dim objPages As New List(Of String)
        For Each objRow As DataRow In If(objDS.Tables.Count = 0, New DataRow() {}, objDS.Tables(0).Select())
            Dim objPage As New Text.StringBuilder(strHead & vbCrLf & RowText(objRow, vbCrLf) & vbCrLf)
            Dim objID As DataColumn = clsStore.IDColumn(objPlan.Tables(0))
            For Each objTable As DataTable In objDS.Tables.Cast(Of DataTable).Skip(1)
                If objID Is Nothing OrElse Not objTable.Columns.Contains(objID.ColumnName) Then Continue For
                For Each objChild As DataRow In objTable.Rows
                    If objChild(objID.ColumnName).Equals(objRow(objID.ColumnName)) Then objPage.AppendLine(objTable.TableName & ": " & RowText(objChild, ", "))
                Next
            Next
            objPages.Add(objPage.ToString)
        Next
        If objPages.Count = 0 Then objPages.Add(strHead & vbCrLf & "No records." & vbCrLf)
        Return BOServer.Reports.Add(String.Join(ChrW(12), objPages))
    End Function

    ''' <summary>
    ''' ISystemUtilities.CalculateMileage, in place of the mileage engine: the route through the zips
    ''' in turn, each leg's distance from the table Mileages (FromZip, ToZip, Distance, Route; either
    ''' way round), as MileageCalculation (Mileage, MapImage) and MileageCalculationLegs.
    ''' </summary>
    Private Function CalculateMileage(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim strZips() As String = CType(Arg(objArgs, "ZipCodes"), String())
        Dim objDS As New DataSet
        Dim objTotal As DataTable = objDS.Tables.Add("MileageCalculation")
        objTotal.Columns.Add("Mileage", GetType(Decimal))
        objTotal.Columns.Add("MapImage", GetType(Byte()))
        Dim objLegs As DataTable = objDS.Tables.Add("MileageCalculationLegs")
        For Each strColumn As String In {"LegNumber", "Direction", "Distance", "State", "Route", "TripTo", "TripDistance", "TripTime"}
            objLegs.Columns.Add(strColumn, If(strColumn.Contains("Distance"), GetType(Decimal), If(strColumn = "LegNumber", GetType(Integer), GetType(String))))
        Next
        Dim decTrip As Decimal = 0
        For intLeg As Integer = 1 To strZips.Length - 1
            Dim strFrom As String = strZips(intLeg - 1).Trim
            Dim strTo As String = strZips(intLeg).Trim
            Dim objLeg As DataRow = mobjStore.Data.Tables("Mileages").Rows.Cast(Of DataRow).FirstOrDefault(Function(r) (r("FromZip").ToString = strFrom AndAlso r("ToZip").ToString = strTo) OrElse (r("FromZip").ToString = strTo AndAlso r("ToZip").ToString = strFrom))
            If objLeg Is Nothing Then Throw New Exception("No mileage is known from " & strFrom & " to " & strTo & ".")
            decTrip += CDec(objLeg("Distance"))
            objLegs.Rows.Add(intLeg, strFrom & " - " & strTo, objLeg("Distance"), "", objLeg("Route"), strTo, decTrip, "")
        Next
        objTotal.Rows.Add(decTrip, DBNull.Value)
        Return objDS
    End Function

    ''' <summary>A row's non-empty columns as "Column: value", joined by strSeparator.</summary>
    Private Shared Function RowText(ByVal objRow As DataRow, ByVal strSeparator As String) As String
        Return String.Join(strSeparator, objRow.Table.Columns.Cast(Of DataColumn).Where(Function(c) Not c.ColumnName.EndsWith("ScreenID") AndAlso objRow(c).ToString.Trim <> "").Select(Function(c) c.ColumnName & ": " & objRow(c).ToString))
    End Function

#End Region

#Region "Login, sessions and filter sessions"

    ''' <summary>IConnection.Login: the user's subscriber logins, none when the name or password is wrong.</summary>
    Private Function Login(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objUsers As DataTable = mobjStore.Data.Tables("Users")
        Dim objOut As DataTable = objUsers.Clone
        Dim strUserName As String = CStr(If(Arg(objArgs, "UserName"), ""))
        Dim strPassword As String = CStr(If(Arg(objArgs, "Password"), ""))
        For Each objRow As DataRow In objUsers.Rows
            If String.Equals(objRow("UserName").ToString, strUserName, StringComparison.OrdinalIgnoreCase) AndAlso objRow("Password").ToString = strPassword AndAlso
               Not (objUsers.Columns.Contains("Active") AndAlso CompareCell(objRow("Active"), False, GetType(Boolean)) = 0) Then objOut.ImportRow(objRow)
        Next
        Dim objDS As New DataSet
        objDS.Tables.Add(objOut)
        Present(objDS)
        Return objDS
    End Function

    ''' <summary>
    ''' IConnection.GetSubscriberApplicationSettings: the user's row with its subscriber's and
    ''' company's columns, a new SessionID, and BOServerURL/BackupBOServerURL pointing here.
    ''' </summary>
    Private Function SubscriberApplicationSettings(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objUsers As DataTable = mobjStore.Data.Tables("Users")
        Dim objLoginID As Object = Arg(objArgs, "SubscriberLoginID")
        Dim objUser As DataRow = Nothing
        For Each objRow As DataRow In objUsers.Rows
            If Not String.Equals(objRow("UserName").ToString, CStr(If(Arg(objArgs, "UserName"), "")), StringComparison.OrdinalIgnoreCase) Then Continue For
            If If(objLoginID Is Nothing, CompareCell(objRow("CompanyID"), Arg(objArgs, "CompanyID"), GetType(Integer)) = 0 AndAlso CompareCell(objRow("SubscriberID"), Arg(objArgs, "SubscriberID"), GetType(Integer)) = 0,
                  CompareCell(objRow("SubscriberLoginID"), objLoginID, GetType(Integer)) = 0) Then objUser = objRow
        Next
        Dim objOut As New DataTable("SubscriberApplicationSettings")
        Dim objSources As New List(Of DataRow)
        If objUser IsNot Nothing Then objSources.AddRange({objUser, mobjStore.Data.Tables("Subscribers").Rows.Find(objUser("SubscriberID")), mobjStore.Data.Tables("Companies").Rows.Find(objUser("CompanyID"))})
        For Each objTable As DataTable In {objUsers, mobjStore.Data.Tables("Subscribers"), mobjStore.Data.Tables("Companies")}
            For Each objColumn As DataColumn In objTable.Columns
                If Not objOut.Columns.Contains(objColumn.ColumnName) Then objOut.Columns.Add(objColumn.ColumnName, objColumn.DataType)
            Next
        Next
        objOut.Columns.Add("SessionID", GetType(Long))
        objOut.Columns.Add("BOServerURL", GetType(String))
        objOut.Columns.Add("BackupBOServerURL", GetType(String))
        If objUser IsNot Nothing Then
            Dim objRow As DataRow = objOut.NewRow
            For Each objSource As DataRow In objSources.Where(Function(r) r IsNot Nothing).Reverse
                For Each objColumn As DataColumn In objSource.Table.Columns
                    SetValue(objRow, objColumn.ColumnName, objSource(objColumn))
                Next
            Next
            Dim objSessions As DataTable = mobjStore.Data.Tables("Sessions")
            Dim objSession As DataRow = objSessions.NewRow
            objSession("SessionID") = mobjStore.NextID(objSessions)
            For Each strColumn As String In {"SubscriberLoginID", "UserName", "CompanyID", "SubscriberID"}
                objSession(strColumn) = objUser(strColumn)
            Next
            For Each objArg As clsArg In objArgs
                If IsScalar(objArg.Value) AndAlso Not String.Equals(objArg.Name, "UserName", StringComparison.OrdinalIgnoreCase) AndAlso objSessions.Columns.Contains(objArg.Name) Then SetValue(objSession, objArg.Name, objArg.Value)
            Next
            objSession("StartDate") = Now
            objSessions.Rows.Add(objSession)
            mobjStore.Persist()
            objRow("SessionID") = objSession("SessionID")
            objRow("BOServerURL") = mstrURL
            objRow("BackupBOServerURL") = mstrURL
            objOut.Rows.Add(objRow)
        End If
        Dim objDS As New DataSet
        objDS.Tables.Add(objOut)
        Present(objDS)
        Return objDS
    End Function

    Private Function OpenSession(ByVal objArgs As List(Of clsArg)) As DataRow
        Dim objSession As DataRow = mobjStore.Data.Tables("Sessions").Rows.Find(If(Arg(objArgs, "SessionID"), 0L))
        If objSession Is Nothing OrElse Not IsDBNull(objSession("EndDate")) Then Return Nothing
        If Not IsEmpty(Arg(objArgs, "SubscriberLoginID")) AndAlso CompareCell(objSession("SubscriberLoginID"), Arg(objArgs, "SubscriberLoginID"), GetType(Integer)) <> 0 Then Return Nothing
        Return objSession
    End Function

    ''' <summary>IConnection.CheckSession: {"0", ""} while the session is open, else a status and the message to show.</summary>
    Private Function CheckSession(ByVal objArgs As List(Of clsArg)) As String()
        If OpenSession(objArgs) IsNot Nothing Then Return {"0", ""}
        Return {"1", "Your session has ended. Please log in again."}
    End Function

    ''' <summary>IConnection.Logout: ends the session.</summary>
    Private Function Logout(ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objSession As DataRow = OpenSession(objArgs)
        If objSession Is Nothing Then Return False
        objSession("EndDate") = Now
        SetValue(objSession, "SessionEndedCode", Arg(objArgs, "SessionEndedCode"))
        mobjStore.Persist()
        Return True
    End Function

    ''' <summary>IFilterSessions.ApplyFilters: keeps the filters (clsQueryFilter XML) under a filter
    ''' session ID that GetFiltered... calls then pass.</summary>
    Private Function ApplyFilters(ByVal objArgs As List(Of clsArg)) As Long
        Dim objSessions As DataTable = mobjStore.Data.Tables("FilterSessions")
        Dim objFilters As DataTable = mobjStore.Data.Tables("FilterSessionFilters")
        Dim lngID As Long = SaveRow(objSessions, objArgs)
        For Each objRow As DataRow In objFilters.Select("FilterSessionID = " & lngID)
            objRow.Delete()
        Next
        Dim strFilters() As String = If(CType(Arg(objArgs, "Filters"), String()), New String() {})
        For intIndex As Integer = 0 To strFilters.Length - 1
            objFilters.Rows.Add(lngID, intIndex, strFilters(intIndex))
        Next
        mobjStore.Persist()
        Return lngID
    End Function

    ''' <summary>ISystemUtilities.GetFormattedAddress(WithContactPerson): the address in lines (name,
    ''' attention, street, "City, State Zip", the country when asked for, the contact person with
    ''' phone and fax), empty parts left out.</summary>
    Private Function FormattedAddress(ByVal objArgs As List(Of clsArg)) As String
        Dim strText As Func(Of String, String) = Function(n) CStr(If(Arg(objArgs, n), "")).Trim
        Dim strCityLine As String = strText("City") & If(strText("City") <> "" AndAlso strText("State") & strText("Zip") <> "", ", ", "") & (strText("State") & " " & strText("Zip")).Trim
        Dim strLines As New List(Of String) From {strText("Name"), strText("Attention"), strText("Street"), strCityLine, If(CBool(If(Arg(objArgs, "ShowCountry"), False)), strText("Country"), "")}
        strLines.Add(String.Join(" ", {strText("ContactPersonName"), strText("ContactPersonPhone"), strText("ContactPersonFax")}.Where(Function(s) s <> "")))
        Return String.Join(vbCrLf, strLines.Where(Function(s) s <> ""))
    End Function

#End Region

End Class
