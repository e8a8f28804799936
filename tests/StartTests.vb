Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Tests in the same xUnit collection run one after another rather than in parallel, which these
''' tests need because they all use ClientSession and the shared basMain fields.
''' </summary>
<Collection("Client")>
Public Class StartTests

    <Fact>
    Public Sub AWrongPasswordIsRefusedAndTheRightOneLogsIn()
        ClientSession.Start()
        ' Messages is cleared after Start so that the Contains check below can only be met by this
        ' test's failed login.
        ClientSession.Messages.Clear()

        Assert.False(ClientSession.Login("admin", "wrong"))
        Assert.Contains("Invalid login information specified.", ClientSession.Messages)
        Assert.True(ClientSession.Login("admin", "admin"))
        ' basMain.pobjUser is set by the successful login, so its user name shows which account
        ' the session now belongs to.
        Assert.Equal("admin", basMain.pobjUser.UserName)
    End Sub

    <Fact>
    Public Sub TheMainWindowHasItsMenusOutlookBarAndReports()
        ClientSession.Start()

        ' Menu captions have their "&" mnemonic markers removed, so "&File" compares equal to
        ' "File".
        Dim strMenus As String() = ClientSession.OnUI(Function() basMain.pfrmMDIMain.MainMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text.Replace("&", "")).ToArray)
        ' Reports items sit two levels down, so each submenu's drop-down items are flattened into
        ' one list of captions.
        Dim strReports As String() = ClientSession.OnUI(Function() CType(basMain.pfrmMDIMain.MainMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.Replace("&", "") = "Reports"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripMenuItem).SelectMany(Function(c) c.DropDownItems.Cast(Of ToolStripItem)).Select(Function(i) i.Text).ToArray)
        Dim intCategories As Integer = ClientSession.OnUI(Function() basMain.pfrmMDIMain.barMain.Categories.Count)

        Assert.Equal(New String() {"File", "Edit", "Manage", "Directory", "Tools", "Reports", "Window", "Help"}, strMenus)
        Assert.Contains("Open Invoices", strReports)
        Assert.True(intCategories > 0)
    End Sub

    <Fact>
    Public Sub FileExitLogsOutAndEndsTheProgram()
        ClientSession.Start()
        ' The session ID is read before File.Exit runs, so that the server check below asks about
        ' the session the exit ended.
        Dim lngSessionID As Long = basMain.plngSessionID

        ClientSession.RunFunction("File.Exit")

        Assert.Null(basMain.pfrmMDIMain)
        Dim strStatus As String() = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IConnection)), BridaLin.IConnection).CheckSession(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, lngSessionID, basMain.pobjUser.SubscriberLoginID)
        ' The test passes only when the first element of the server's status array for that
        ' session is not "0".
        Assert.NotEqual("0", strStatus(0))
    End Sub

End Class
