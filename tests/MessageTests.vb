Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class MessageTests

    ''' <summary>Selects the first item of a list and activates it as a double click does.</summary>
    Friend Shared Sub ActivateFirst(ByVal lvwList As ListView)
        lvwList.Items(0).Selected = True
        GetType(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lvwList, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function TreeText(ByVal frmBrowser As frmMessageBrowser) As String
        Return ClientSession.OnUI(Function() String.Join(";", frmBrowser.tvwMain.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text)))))
    End Function

    <Fact>
    Public Sub ReadingANotificationShowsItsTextAndFilesItAsAccepted()
        Dim frmBrowser As frmMessageBrowser = ClientSession.RunFunction("Tools.Messages")
        Assert.Equal("New:System Notification (1)", TreeText(frmBrowser))

        Dim strNote As String = Nothing
        ClientSession.OnDialog = Function(f)
                                     strNote = CType(f, frmMessageNote).txtNote.Text
                                     f.Close()
                                     Return True
                                 End Function
        Dim strRow As String = ClientSession.OnUI(Function()
                                                      frmBrowser.tvwMain.SelectedNode = frmBrowser.tvwMain.Nodes(0).Nodes(0)
                                                      frmBrowser.tflvwMessages.Items(0).Selected = True
                                                      ReportTests.ClickLink(frmBrowser.lnkViewMessage)
                                                      Return frmBrowser.tflvwMessages.Items(0).SubItems(6).Text
                                                  End Function)
        Assert.Equal("This is a system notification message", strRow)
        Assert.Equal("The office is closed on Friday; loads due that day go out on Thursday.", strNote)
        ClientSession.OnUI(Sub() frmBrowser.Close())

        frmBrowser = ClientSession.RunFunction("Tools.Messages")
        Assert.Equal("Accepted:System Notification (1)", TreeText(frmBrowser))
        ClientSession.OnUI(Sub() frmBrowser.Close())
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub SystemMessagesListTheUsersMessagesAndOpenOne()
        Dim frmMessages As frmSystemMessages = ClientSession.RunFunction("Tools.SystemMessages")
        Dim strSubjects As String() = ClientSession.OnUI(Function() frmMessages.tflvwMessages.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
        Assert.Equal(New String() {"Welcome", "Maintenance window"}, strSubjects)

        Dim strMessage As String = Nothing
        ClientSession.OnDialog = Function(f)
                                     strMessage = CType(f, frmSystemMessage).txtSubject.Text & ": " & CType(f, frmSystemMessage).txtMessage.Text
                                     f.Close()
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub() ActivateFirst(frmMessages.tflvwMessages))
        ClientSession.OnUI(Sub() frmMessages.Close())
        Assert.Equal("Welcome: Your account is ready. Use File, Options to set your defaults.", strMessage)
        Assert.Empty(ClientSession.Messages)
    End Sub

End Class
