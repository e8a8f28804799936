' Stand-in for the product's business-object server: the rules of orders, quotes and loads that
' no generic answer gives (see README.md).

Partial Public Class clsAnswers

    ''' <summary>
    ''' ILoadInvoices.GetNewPRONumber: gives out the next PRO number (one more than the last given,
    ''' kept in Counters under "PRONumber") dated today, as PRONumber, PRODate and PRODateInt.
    ''' </summary>
    Private Function NewPRONumber() As DataSet
        Dim objCounter As DataRow = mobjStore.Data.Tables("Counters").Rows.Find("PRONumber")
        If objCounter Is Nothing Then objCounter = mobjStore.Data.Tables("Counters").Rows.Add("PRONumber", 100000L)
        objCounter("LastID") = CLng(objCounter("LastID")) + 1
        mobjStore.Persist()
        Dim objDS As New DataSet
        Dim objPRO As DataTable = objDS.Tables.Add("PRONumbers")
        objPRO.Columns.Add("PRONumber", GetType(String))
        objPRO.Columns.Add("PRODate", GetType(Date))
        objPRO.Columns.Add("PRODateInt", GetType(Integer))
        objPRO.Rows.Add(CStr(objCounter("LastID")), Today, CInt(Today.ToString("yyyyMMdd")))
        Return objDS
    End Function

End Class
