' Stand-in for the product's business-object server: its store. One DataSet, its schema read from
' every Data/<Area>.xsd (Main first, then by name), its rows from the data file when that exists,
' and from the seeds Data/<Area>.xml for the tables the data file lacks; written back to the data
' file after each change.
' Data/<Area>.map lines name the tables of methods whose names don't say them (see README.md).
Imports System.IO

Public Class clsStore

    Public ReadOnly Data As New DataSet("BOServer")
    Private ReadOnly mstrDataFile As String
    Private ReadOnly mdicMap As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal strDataDir As String, ByVal strDataFile As String)
        mstrDataFile = strDataFile
        Data.EnforceConstraints = False
        For Each strFile As String In AreaFiles(strDataDir, "*.xsd")
            Data.ReadXmlSchema(strFile)
        Next
        Dim objSeed As DataSet = Data.Clone
        For Each strFile As String In AreaFiles(strDataDir, "*.xml")
            objSeed.ReadXml(strFile, XmlReadMode.IgnoreSchema)
        Next
        Dim objSaved As New DataSet
        objSaved.EnforceConstraints = False
        If File.Exists(strDataFile) Then objSaved.ReadXml(strDataFile, XmlReadMode.ReadSchema)
        Data.Merge(objSaved, False, MissingSchemaAction.Add)
        For Each objTable As DataTable In objSeed.Tables
            If Not objSaved.Tables.Contains(objTable.TableName) Then Data.Tables(objTable.TableName).Merge(objTable)
        Next
        Data.AcceptChanges()
        For Each strFile As String In AreaFiles(strDataDir, "*.map")
            For Each strLine As String In File.ReadAllLines(strFile)
                Dim intAt As Integer = strLine.IndexOf("="c)
                If strLine.Trim.StartsWith("#") OrElse intAt < 0 Then Continue For
                mdicMap(strLine.Substring(0, intAt).Trim) = strLine.Substring(intAt + 1).Trim
            Next
        Next
    End Sub

    Private Shared Function AreaFiles(ByVal strDir As String, ByVal strPattern As String) As String()
        If Not Directory.Exists(strDir) Then Return New String() {}
        Return Directory.GetFiles(strDir, strPattern).OrderBy(Function(s) If(Path.GetFileNameWithoutExtension(s) = "Main", "", Path.GetFileName(s)), StringComparer.Ordinal).ToArray
    End Function

    ''' <summary>Writes the whole store, schema included, to the data file.</summary>
    Public Sub Persist()
        Data.AcceptChanges()
        Dim strTemp As String = mstrDataFile & ".tmp"
        Data.WriteXml(strTemp, XmlWriteMode.WriteSchema)
        If File.Exists(mstrDataFile) Then File.Delete(mstrDataFile)
        File.Move(strTemp, mstrDataFile)
    End Sub

    ''' <summary>The map line for a key such as "ILoads.GetLoad" or "IClaims.SaveClaim.intDeleteItems", or Nothing.</summary>
    Public Function MapEntry(ByVal strKey As String) As String
        Dim strValue As String = Nothing
        mdicMap.TryGetValue(strKey, strValue)
        Return strValue
    End Function

    ''' <summary>True when a map line names strTable as an alias (Alias=Table/Column).</summary>
    Public Function IsAlias(ByVal strTable As String) As Boolean
        Return mdicMap.Values.Any(Function(v) Text.RegularExpressions.Regex.IsMatch(v.Split(";"c)(0), "(^|[:,])\s*" & Text.RegularExpressions.Regex.Escape(strTable) & "\s*=", Text.RegularExpressions.RegexOptions.IgnoreCase))
    End Function

    ''' <summary>The table of that name, or of its plural or singular form, or Nothing.</summary>
    Public Function FindTable(ByVal strName As String) As DataTable
        If strName = "" Then Return Nothing
        Dim strForms As New List(Of String) From {strName, strName & "s", strName & "es"}
        If strName.EndsWith("y") Then strForms.Add(strName.Substring(0, strName.Length - 1) & "ies")
        If strName.EndsWith("ies") Then strForms.Add(strName.Substring(0, strName.Length - 3) & "y")
        If strName.EndsWith("es") Then strForms.Add(strName.Substring(0, strName.Length - 2))
        If strName.EndsWith("s") Then strForms.Add(strName.Substring(0, strName.Length - 1))
        For Each strForm As String In strForms
            If Data.Tables.Contains(strForm) Then Return Data.Tables(strForm)
        Next
        Return Nothing
    End Function

    ''' <summary>The single whole-number key column of a table (its ID), or Nothing.</summary>
    Public Shared Function IDColumn(ByVal objTable As DataTable) As DataColumn
        If objTable.PrimaryKey.Length <> 1 Then Return Nothing
        Dim objColumn As DataColumn = objTable.PrimaryKey(0)
        Select Case Type.GetTypeCode(objColumn.DataType)
            Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Decimal
                Return objColumn
        End Select
        Return Nothing
    End Function

    ''' <summary>The table whose single key column is named strColumn (the one named for it first:
    ''' LoadInvoiceID is the key of LoadInvoices before RateHistory), or Nothing.</summary>
    Public Function TableWithKey(ByVal strColumn As String) As DataTable
        Dim objNamed As DataTable = FindTable(Text.RegularExpressions.Regex.Replace(strColumn, "ID$", ""))
        For Each objTable As DataTable In {objNamed}.Concat(Data.Tables.Cast(Of DataTable)).Where(Function(t) t IsNot Nothing)
            If objTable.PrimaryKey.Length = 1 AndAlso objTable.PrimaryKey(0).ColumnName = strColumn Then Return objTable
        Next
        Return Nothing
    End Function

    ''' <summary>Gives out the table's next ID: one more than the highest it holds or has given out
    ''' (kept in the table Counters, so that an ID is not given twice).</summary>
    Public Function NextID(ByVal objTable As DataTable) As Long
        Dim lngMax As Long = 0
        Dim objColumn As DataColumn = IDColumn(objTable)
        For Each objRow As DataRow In objTable.Rows
            If objRow.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(objRow(objColumn)) Then lngMax = Math.Max(lngMax, CLng(objRow(objColumn)))
        Next
        Dim objCounter As DataRow = Data.Tables("Counters").Rows.Find(objTable.TableName)
        If objCounter Is Nothing Then objCounter = Data.Tables("Counters").Rows.Add(objTable.TableName, 0L)
        objCounter("LastID") = Math.Max(lngMax, CLng(objCounter("LastID"))) + 1
        Return CLng(objCounter("LastID"))
    End Function

End Class
