Imports System.Windows.Forms
Imports BridaLin
Imports PRILAVEX

''' <summary>
''' Tests of the "Client" xUnit collection never run in parallel with one another, so they take
''' turns on the shared session and server store.
''' </summary>
<Collection("Client")>
Public Class QueryFilterTests

    <Fact>
    Public Sub AFilterComesBackFromItsXml()
        Dim objFilter As New clsQueryFilter()
        objFilter.ColumnName = "LoadDate"
        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtDate
        objFilter.Operator = "BETWEEN"
        objFilter.Value = New Object() {"2026-01-01", "2026-01-31"}

        ' The filter goes out through GetXML and back in through CreateFromXML; its name,
        ' operator, both bounds and data type must all survive the trip.
        Dim objCopy As clsQueryFilter = clsQueryFilter.CreateFromXML(objFilter.GetXML())

        Assert.Equal("LoadDate", objCopy.ColumnName)
        Assert.Equal("BETWEEN", objCopy.Operator)
        Assert.Equal(New Object() {"2026-01-01", "2026-01-31"}, objCopy.Value)
        Assert.Equal(clsQueryFilter.FilterDataType.fdtDate, objCopy.ColumnDataType)
    End Sub

    <Fact>
    Public Sub TheDataTypeSetsTheOperatorsAllowed()
        Dim objFilter As New clsQueryFilter()

        ' Each assignment of ColumnDataType replaces OperatorsAllowed.
        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtBoolean
        Assert.Equal("=", objFilter.OperatorsAllowed)
        objFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
        ' The list is compared as one exact string, so the order of the operators and the commas
        ' are part of the rule.
        Assert.Equal("=,!=,>,>=,<,<=,IN,NOT IN,BETWEEN", objFilter.OperatorsAllowed)
    End Sub

    <Fact>
    Public Sub AGroupTheServerHasNoFiltersForOpensAnEmptyDialogThatCancels()
        ' The server is set up with no filters for the claim search's Recon. To Carrier group.
        Dim objFilters As DataTable = InvoiceTests.ServerStore().Data.Tables("QueryFilters")
        Dim objRows As DataRow() = objFilters.Select("QueryFilterContext = 'Claim' AND QueryFilterGroupName = 'Recon. To Carrier'")
        ' The values are copied before the rows are removed, so the Finally block can add them
        ' back as new rows.
        Dim objValues As Object()() = objRows.Select(Function(r) r.ItemArray).ToArray
        SyncLock InvoiceTests.ServerStore()
            ' The loop walks the array, not objFilters.Rows, so removing rows does not disturb
            ' what it enumerates.
            For Each objRow As DataRow In objRows : objFilters.Rows.Remove(objRow) : Next
        End SyncLock
        Try
            Dim f As frmClaimSearch = CType(ClientSession.RunFunction("Manage.Claims.Search"), frmClaimSearch)
            ' Stays -1 if no query filter dialog opens, so the assert can tell that apart from an
            ' empty list.
            Dim intFilters As Integer = -1
            ClientSession.OnDialog = Function(d)
                                         Dim q As frmQueryFilter = TryCast(d, frmQueryFilter)
                                         If q Is Nothing Then Return False
                                         intFilters = q.cboQueryFilter.Items.Count
                                         ' The window becoming active, as it does on a desktop (Xvfb has no window manager to activate it).
                                         Try
                                             ' OnActivated is protected on Form, hence the
                                             ' reflection; Invoke runs the dialog's Activated
                                             ' handlers.
                                             GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(q, {EventArgs.Empty})
                                         Catch ex As Reflection.TargetInvocationException
                                             ' The inner exception's message goes to Messages, so
                                             ' Assert.Empty reports it.
                                             ClientSession.Messages.Add(ex.InnerException.Message)
                                         End Try
                                         ' BeginInvoke runs the Cancel click after this handler
                                         ' has returned True, not inside it.
                                         q.BeginInvoke(New MethodInvoker(Sub() ClaimTests.ClickLink(q.lnkCancel)))
                                         Return True
                                     End Function
            ClientSession.OnUI(Sub()
                                   f.tabMain.SelectedTab = f.tabFilters
                                   ClaimTests.ClickLink(f.lnkAddDeliveryAgentContactFilter)
                                   f.Close()
                               End Sub)
            Assert.Equal(0, intFilters)
            Assert.Empty(ClientSession.Messages)
        Finally
            SyncLock InvoiceTests.ServerStore()
                ' The rows are restored in Finally, so later tests see the group's filters even
                ' when an assert here fails.
                For Each objValue As Object() In objValues : objFilters.Rows.Add(objValue) : Next
            End SyncLock
        End Try
    End Sub

End Class
