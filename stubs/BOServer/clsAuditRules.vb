' Stand-in for the product's business-object server: the audit rules the real server runs and no
' generic rule does (payment batches made from audits; audits shown with their freight bills).
Imports System.Reflection

Partial Public Class clsAnswers

    ''' <summary>
    ''' IAudits.CreateAuditBatchGroup: stores the group and its audits (map line), then makes one
    ''' payment batch per carrier of the audits' freight bills, with its collect total (each audit's
    ''' DisplayPayAmount, else its PayAmount), pay total and number of audits, and sets each audit's
    ''' and freight bill's AuditBatchID. An audit already in a batch counts as an error and is left
    ''' out. The group keeps its counts (AuditBatches, NumberOfAuditBatches, NumberOfAudits,
    ''' FirstAuditBatchID, Errors) and totals (BatchGroupTotal, TotalPayAmount). Answers the group's ID.
    ''' </summary>
    Private Function CreateAuditBatchGroup(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Integer
        Dim intGroupID As Integer = CInt(Save(objMethod, PlanOf(objMethod), objArgs))
        Dim objGroup As DataRow = mobjStore.Data.Tables("AuditBatchGroups").Rows.Find(intGroupID)
        Dim objBatches As DataTable = mobjStore.Data.Tables("AuditBatches")
        Dim objAudits As New List(Of DataRow)
        Dim intErrors As Integer = 0
        For Each intAuditID As Integer In If(CType(Arg(objArgs, "AuditIDs"), Integer()), New Integer() {})
            Dim objAudit As DataRow = mobjStore.Data.Tables("Audits").Rows.Find(intAuditID)
            If objAudit Is Nothing OrElse Not IsEmpty(objAudit("AuditBatchID")) Then
                intErrors += 1
            Else
                objAudits.Add(objAudit)
            End If
        Next
        Dim objFirstBatchID As Object = DBNull.Value
        For Each objCarrier In objAudits.GroupBy(Function(a) If(RowOf("LoadInvoices", a("LoadInvoiceID")) Is Nothing, "", RowOf("LoadInvoices", a("LoadInvoiceID"))("AgentContactID").ToString))
            Dim objBatch As DataRow = objBatches.NewRow
            objBatch("AuditBatchID") = mobjStore.NextID(objBatches)
            For Each strColumn As String In {"CompanyID", "SubscriberID", "BillToContactID"}
                objBatch(strColumn) = objGroup(strColumn)
            Next
            objBatch("AuditBatchGroupID") = intGroupID
            If objCarrier.Key <> "" Then objBatch("AgentContactID") = objCarrier.Key
            objBatch("BatchTotal") = objCarrier.Sum(Function(a) CollectAmount(a))
            objBatch("TotalPayAmount") = objCarrier.Sum(Function(a) If(IsDBNull(a("PayAmount")), 0D, CDec(a("PayAmount"))))
            objBatch("NumberOfAudits") = objCarrier.Count
            SetValue(objBatch, "CreatedUserName", Arg(objArgs, "UserName"))
            objBatch("CreatedDate") = Now
            objBatches.Rows.Add(objBatch)
            If IsDBNull(objFirstBatchID) Then objFirstBatchID = objBatch("AuditBatchID")
            For Each objAudit As DataRow In objCarrier
                objAudit("AuditBatchID") = objBatch("AuditBatchID")
                If RowOf("LoadInvoices", objAudit("LoadInvoiceID")) IsNot Nothing Then RowOf("LoadInvoices", objAudit("LoadInvoiceID"))("AuditBatchID") = objBatch("AuditBatchID")
            Next
        Next
        Dim objMade() As DataRow = objBatches.Select("AuditBatchGroupID = " & intGroupID)
        objGroup("AuditBatches") = objMade.Length
        objGroup("NumberOfAuditBatches") = objMade.Length
        objGroup("NumberOfAudits") = objAudits.Count
        objGroup("FirstAuditBatchID") = objFirstBatchID
        objGroup("Errors") = intErrors
        objGroup("BatchGroupTotal") = objMade.Sum(Function(b) CDec(b("BatchTotal")))
        objGroup("TotalPayAmount") = objMade.Sum(Function(b) CDec(b("TotalPayAmount")))
        If IsDBNull(objGroup("CreatedUserName")) Then SetValue(objGroup, "CreatedUserName", Arg(objArgs, "UserName"))
        If IsDBNull(objGroup("CreatedDate")) Then objGroup("CreatedDate") = Now
        mobjStore.Persist()
        Return intGroupID
    End Function

    ''' <summary>
    ''' IAudits.GetAuditsToBatch, IAudits.GetAuditBatchExt: the rows of the method's tables (map
    ''' line), each audit shown with what its freight bill holds and it lacks (PRO number, carrier,
    ''' amounts, LoadID), its load's IsSubscriberLoad, and as its collect amount its pay amount where
    ''' it has none.
    ''' </summary>
    Private Function AuditsWithFreightBills(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = Query(PlanOf(objMethod), objArgs, False)
        Dim objAudits As DataTable = objDS.Tables("Audits")
        If Not objAudits.Columns.Contains("LoadID") Then objAudits.Columns.Add("LoadID", GetType(Integer))
        If Not objAudits.Columns.Contains("IsSubscriberLoad") Then objAudits.Columns.Add("IsSubscriberLoad", GetType(Boolean))
        For Each objAudit As DataRow In objAudits.Rows
            Dim objBill As DataRow = RowOf("LoadInvoices", objAudit("LoadInvoiceID"))
            If objBill Is Nothing Then Continue For
            For Each objColumn As DataColumn In objAudits.Columns
                If IsDBNull(objAudit(objColumn)) AndAlso objBill.Table.Columns.Contains(objColumn.ColumnName) Then SetValue(objAudit, objColumn.ColumnName, objBill(objColumn.ColumnName))
            Next
            Dim objLoad As DataRow = RowOf("Loads", objBill("LoadID"))
            If objLoad IsNot Nothing Then objAudit("IsSubscriberLoad") = objLoad("IsSubscriberLoad")
            objAudit("DisplayPayAmount") = CollectAmount(objAudit)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>IAudits.GetAuditBatchGroups: bNotClosedOutOnly keeps the groups no close-out batch holds.</summary>
    Private Function AuditBatchGroups(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Return GetFilled(objMethod, objArgs, Nothing, New Dictionary(Of String, Func(Of DataRow, Object, Boolean)) From {
            {"NotClosedOutOnly", Function(r, v) IsDBNull(r("ChargeInvoiceBatchID")) AndAlso IsDBNull(r("CostInvoiceBatchID"))}})
    End Function

    ''' <summary>What an audit collects from its bill-to: its DisplayPayAmount, else its PayAmount.</summary>
    Private Shared Function CollectAmount(ByVal objAudit As DataRow) As Decimal
        If Not IsDBNull(objAudit("DisplayPayAmount")) Then Return CDec(objAudit("DisplayPayAmount"))
        Return If(IsDBNull(objAudit("PayAmount")), 0D, CDec(objAudit("PayAmount")))
    End Function

End Class
