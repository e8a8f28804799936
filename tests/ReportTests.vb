Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class ReportTests

    ''' <summary>The text of each page of the document a report viewer shows.</summary>
    Friend Shared Function Pages(ByVal ctlViewer As ctlReportViewerActiveReports) As String()
        Return ClientSession.OnUI(Function()
                                      Dim objDocument As Object = ctlViewer.ctlViewer.Document
                                      If objDocument Is Nothing Then Return New String() {}
                                      Dim objPages As List(Of String()) = objDocument.GetType.GetProperty("Pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objDocument)
                                      Return objPages.Select(Function(p) String.Join(vbLf, p)).ToArray
                                  End Function)
    End Function

    ''' <summary>Clicks a link label as the user does.</summary>
    Friend Shared Sub ClickLink(ByVal lnkLink As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnkLink, New Object() {New LinkLabelLinkClickedEventArgs(lnkLink.Links(0))})
    End Sub

    ''' <summary>The report viewer windows open now.</summary>
    Friend Shared Function Viewers() As frmReportViewerActiveReports()
        Return ClientSession.OnUI(Function() Application.OpenForms.OfType(Of frmReportViewerActiveReports).ToArray)
    End Function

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
        objDS.Tables.Add("Loads").Columns.Add("LoadID", GetType(Integer))
        objDS.Tables("Loads").Columns.Add("LoadNumber", GetType(String))
        objDS.Tables("Loads").Rows.Add(-1, "RPT-4711")
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ILoads)), BridaLin.ILoads).SaveLoad(basMain.pRequestSettings, 1, 1, True, objDS, 0, "admin")
        ClientSession.Messages.Clear()

        Dim frmReport As frmRptBase = ClientSession.OnUI(Function()
                                                             Dim mnuReports = CType(basMain.pfrmMDIMain.MainMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.Replace("&", "") = "Reports"), ToolStripMenuItem)
                                                             mnuReports.DropDownItems.Cast(Of ToolStripMenuItem).SelectMany(Function(c) c.DropDownItems.Cast(Of ToolStripMenuItem)).First(Function(i) i.Text = "Load Activity").PerformClick()
                                                             Return Application.OpenForms.OfType(Of frmRptBase).Single
                                                         End Function)
        ClientSession.OnUI(Sub() ClickLink(frmReport.lnkPrint))

        Dim strPages As String() = Pages(Viewers.Single.ctlViewer)
        CloseAll()
        Assert.Empty(ClientSession.Messages)
        Assert.StartsWith("Load Activity", strPages(0))
        Assert.Contains(strPages, Function(p) p.Contains("LoadNumber: RPT-4711"))
    End Sub

End Class
