Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Tests in this xUnit collection run one after another, so each test's Viewers.Single and
''' OpenForms checks see only its own windows.
''' </summary>
<Collection("Client")>
Public Class ReportTests

    ''' <summary>The text of each page of the document a report viewer shows.</summary>
    Friend Shared Function Pages(ByVal ctlViewer As ctlReportViewerActiveReports) As String()
        Return ClientSession.OnUI(Function()
                                      ' Document stays Nothing until the viewer has something to
                                      ' show; the empty result then makes the callers' Single or
                                      ' (0) fail.
                                      Dim objDocument As Object = ctlViewer.ctlViewer.Document
                                      If objDocument Is Nothing Then Return New String() {}
                                      ' Pages is a non-public property read through reflection.
                                      ' Its value is converted implicitly to a list of line
                                      ' arrays, one array per page.
                                      Dim objPages As List(Of String()) = objDocument.GetType.GetProperty("Pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objDocument)
                                      ' Joining the lines with vbLf is why tests can look for
                                      ' "LoadID: 12" & vbLf to match one whole line.
                                      Return objPages.Select(Function(p) String.Join(vbLf, p)).ToArray
                                  End Function)
    End Function

    ''' <summary>Clicks a link label as the user does.</summary>
    Friend Shared Sub ClickLink(ByVal lnkLink As LinkLabel)
        ' Raising OnLinkClicked with the label's first link runs the same handlers a real click
        ' does; the label must have at least one link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnkLink, New Object() {New LinkLabelLinkClickedEventArgs(lnkLink.Links(0))})
    End Sub

    ''' <summary>The report viewer windows open now.</summary>
    Friend Shared Function Viewers() As frmReportViewerActiveReports()
        ' The result is a snapshot taken on the UI thread, so windows opened later are not
        ' included.
        Return ClientSession.OnUI(Function() Application.OpenForms.OfType(Of frmReportViewerActiveReports).ToArray)
    End Function

    ''' <summary>
    ''' Closing every MDI child leaves only the next test's own windows open, which its Single
    ''' lookups depend on.
    ''' </summary>
    Friend Shared Sub CloseAll()
        ClientSession.OnUI(Sub()
                               For Each objForm As Form In basMain.pfrmMDIMain.MdiChildren
                                   objForm.Close()
                               Next
                           End Sub)
    End Sub

    <Fact>
    Public Sub AReportOfTheReportsMenuShowsItsRowsInTheViewer()
        ClientSession.Start()
        Dim objDS As New DataSet
        ' Only the row whose Comments is "Kept" should pass the filter added below.
        With Table(objDS, "Loads", "LoadID", "LoadNumber", "Comments")
            .Rows.Add(-1, "RPT-4711", "Kept")
            .Rows.Add(-2, "RPT-4712", "Left out")
        End With
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ILoads)), BridaLin.ILoads).SaveLoad(basMain.pRequestSettings, 1, 1, True, objDS, 0, "admin")
        ClientSession.Messages.Clear()

        Dim frmReport As frmRptBase = ClientSession.OnUI(Function()
                                                             ' Menu texts may carry "&" mnemonic markers, so
                                                             ' these are removed before comparing with "Reports".
                                                             Dim mnuReports = CType(basMain.pfrmMDIMain.MainMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.Replace("&", "") = "Reports"), ToolStripMenuItem)
                                                             ' The report is searched for among the submenus of
                                                             ' each Reports entry; First throws if no item is
                                                             ' named "Load Activity".
                                                             mnuReports.DropDownItems.Cast(Of ToolStripMenuItem).SelectMany(Function(c) c.DropDownItems.Cast(Of ToolStripMenuItem)).First(Function(i) i.Text = "Load Activity").PerformClick()
                                                             Return Application.OpenForms.OfType(Of frmRptBase).Single
                                                         End Function)
        ' Add Filter offers the report's filter groups (General of context Load first).
        LoadTests.AnswerQueryFilter("Load - Comments", "Kept")
        ' The filter handler set up above answers the dialog that this click opens.
        ClientSession.OnUI(Sub() ClickLink(frmReport.lnkAddFilter))
        ' The handler is cleared so that no dialog opened by Print is answered by it.
        ClientSession.OnDialog = Nothing
        ClientSession.OnUI(Sub() ClickLink(frmReport.lnkPrint))

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        ' Windows are closed before the asserts, so a failing assert cannot leave a viewer open
        ' for the next test.
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        Assert.StartsWith("Load Activity", strPages(0))
        Assert.Contains(strPages, Function(p) p.Contains("LoadNumber: RPT-4711"))
        Assert.DoesNotContain(strPages, Function(p) p.Contains("LoadNumber: RPT-4712"))
    End Sub

    ''' <summary>Stores the DataSet's rows through a save of the server (its tables merge by name); returns the first row's new ID.</summary>
    Private Shared Function Store(ByVal objDS As DataSet) As Integer
        ' ClientSession.Start must run before the remoting helper is used.
        ClientSession.Start()
        Return CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ILoads)), BridaLin.ILoads).SaveLoad(basMain.pRequestSettings, 1, 1, True, objDS, 0, "admin")
    End Function

    ''' <summary>A table of these columns and, as the client's records have them, CompanyID and SubscriberID (the save fills them in, the reports select by them).</summary>
    Private Shared Function Table(ByVal objDS As DataSet, ByVal strName As String, ByVal ParamArray strColumns() As String) As DataTable
        ' Tables.Add throws if the DataSet already holds a table with this name, so each name can
        ' be used once per DataSet.
        Dim objTable As DataTable = objDS.Tables.Add(strName)
        For Each strColumn As String In strColumns.Concat({"CompanyID", "SubscriberID"})
            ' The column type follows from the name: "LoadInvoiceID" and "InvoicePrintBatchID" end
            ' in "ID" and become Integer, while "InvoiceNumber" and "Comments" become String.
            objTable.Columns.Add(strColumn, If(strColumn.EndsWith("ID"), GetType(Integer), GetType(String)))
        Next
        Return objTable
    End Function

    <Fact>
    Public Sub ARecordsReportFormPrintsTheRecordWithItsLines()
        ClientSession.Start()
        Dim objDS As New DataSet
        Table(objDS, "Claims", "ClaimID", "ClaimNumber").Rows.Add(-1, "CLM-3001")
        ' Setting the line's ClaimID to -1 ties it to the claim row added above with the same ID.
        Table(objDS, "ClaimLineItems", "ClaimLineItemID", "ClaimID", "ItemDescription").Rows.Add(-1, -1, "Crushed pallet")
        Dim intClaimID As Integer = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IClaims)), BridaLin.IClaims).SaveClaim(basMain.pRequestSettings, 1, 1, True, objDS, "admin", New Integer() {})
        ClientSession.Messages.Clear()

        ' As frmClaim.PrintClaim (and the other record forms' Print) opens it.
        Dim frmReport As frmRptBase = ClientSession.OnUI(Function()
                                                             Dim colParameters As New Collection
                                                             ' The parameter carries the saved claim's ID as
                                                             ' text, typed "Number".
                                                             colParameters.Add(New BridaLin.clsReportParameter("@ClaimID", CStr(intClaimID), "Number"))
                                                             Dim frmNew As New frmRptBase
                                                             frmNew.Parameters = colParameters
                                                             frmNew.CategoryDescription = "Claims"
                                                             frmNew.MdiParent = basMain.pfrmMDIMain
                                                             frmNew.Show()
                                                             Return frmNew
                                                         End Function)
        ClientSession.OnUI(Sub() ClickLink(frmReport.lnkPrint))

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        ' The claim and its line item must fit on exactly one page.
        Dim strPage As String = Assert.Single(strPages)
        Assert.Contains("ClaimNumber: CLM-3001", strPage)
        Assert.Contains("ClaimLineItems: ClaimLineItemID: ", strPage)
        Assert.Contains("ItemDescription: Crushed pallet", strPage)
    End Sub

    <Fact>
    Public Sub FilePrintOnALoadPreviewsTheLoadSheetChosenInThePrintDialog()
        Dim intLoadID As Integer = LoadTests.NewLoad("Waco")
        Dim frmLoad As frmLoad = LoadTests.OpenLoad(intLoadID)
        ClientSession.Messages.Clear()
        ' Only the print dialog is answered, by clicking its Print link; any other dialog returns
        ' False.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmPrint As frmPrintLoad = TryCast(dlg, frmPrintLoad)
                                     If frmPrint Is Nothing Then Return False
                                     ClickLink(frmPrint.lnkPrint)
                                     Return True
                                 End Function
        ' File.Print acts on the load form that OpenLoad left active.
        ClientSession.RunFunction("File.Print")

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        Dim strPage As String = Assert.Single(strPages)
        Assert.StartsWith("Load Sheet", strPage)
        ' The trailing vbLf makes the match cover the whole line, so ID 12 cannot match a line
        ' reading "LoadID: 123".
        Assert.Contains("LoadID: " & intLoadID & vbLf, strPage)
        Assert.Contains("StopCity: Waco", strPage)
    End Sub

    <Fact>
    Public Sub ACarrierFreightBillPrintsThroughTheCarrierInvoiceReport()
        Dim objDS As New DataSet
        Table(objDS, "LoadInvoices", "LoadInvoiceID", "LoadInvoiceType", "InvoiceNumber").Rows.Add(-1, "Cost", "CI-5521")
        ' Store returns the new ID of the only freight bill, which is then printed as a "Cost"
        ' bill.
        Dim intLoadInvoiceID As Integer = Store(objDS)
        ClientSession.Messages.Clear()

        ' PrintLoadInvoices must report success, and it must have opened exactly one viewer.
        Assert.True(ClientSession.OnUI(Function() basMain.pfrmMDIMain.PrintLoadInvoices(intLoadInvoiceID, "Cost", True)))

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        Assert.StartsWith("Carrier Invoice", Assert.Single(strPages))
        Assert.Contains("InvoiceNumber: CI-5521", strPages(0))
    End Sub

    <Fact>
    Public Sub AnInvoicePrintBatchPreviewShowsAPagePerFreightBill()
        Dim objDS As New DataSet
        ' Both freight bills share print batch 9041, so printing that batch should cover them
        ' both.
        With Table(objDS, "LoadInvoices", "LoadInvoiceID", "InvoicePrintBatchID", "InvoiceNumber")
            .Rows.Add(-1, 9041, "FB-1001")
            .Rows.Add(-2, 9041, "FB-1002")
        End With
        Store(objDS)
        ClientSession.Messages.Clear()

        ' The batch is selected by its ID, 9041; the viewer must show one page for each bill, in
        ' the order the rows were added.
        Assert.True(ClientSession.OnUI(Function() basMain.pfrmMDIMain.PrintInvoicePrintBatch(9041, False, True, True, False)))

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        Assert.Equal(2, strPages.Length)
        Assert.Contains("InvoiceNumber: FB-1001", strPages(0))
        Assert.Contains("InvoiceNumber: FB-1002", strPages(1))
    End Sub

End Class
