Imports BridaLin

Public Class QueryFilterTests

    <Fact>
    Public Sub AFilterComesBackFromItsXml()
        Dim objFilter As New clsQueryFilter()
        objFilter.ColumnName = "LoadDate"
        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtDate
        objFilter.Operator = "BETWEEN"
        objFilter.Value = New Object() {"2026-01-01", "2026-01-31"}

        Dim objCopy As clsQueryFilter = clsQueryFilter.CreateFromXML(objFilter.GetXML())

        Assert.Equal("LoadDate", objCopy.ColumnName)
        Assert.Equal("BETWEEN", objCopy.Operator)
        Assert.Equal(New Object() {"2026-01-01", "2026-01-31"}, objCopy.Value)
        Assert.Equal(clsQueryFilter.FilterDataType.fdtDate, objCopy.ColumnDataType)
    End Sub

    <Fact>
    Public Sub TheDataTypeSetsTheOperatorsAllowed()
        Dim objFilter As New clsQueryFilter()

        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtBoolean
        Assert.Equal("=", objFilter.OperatorsAllowed)
        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
        Assert.Equal("=,!=,>,>=,<,<=,IN,NOT IN,BETWEEN", objFilter.OperatorsAllowed)
    End Sub

End Class
