Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Tests in one xUnit collection run one after another, never in parallel. That matters here
''' because every test in this class drives the shared ClientSession and its forms.
''' </summary>
<Collection("Client")>
Public Class MessageTests

    ''' <summary>Selects the first item of a list and activates it as a double click does.</summary>
    Friend Shared Sub ActivateFirst(ByVal lvwList As ListView)
        ' Throws if the list is empty, since Items(0) must exist. Selecting first makes the item
        ' the list's current selection when ItemActivate is raised.
        lvwList.Items(0).Selected = True
        ' OnItemActivate is protected, so it is reached through reflection. Calling it raises
        ' ItemActivate without simulating any mouse input.
        GetType(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lvwList, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Reads the tree on the UI thread and flattens it. Top-level nodes are joined by semicolons,
    ''' each written as its text, a colon and its children's texts joined by commas, e.g. New:System
    ''' Notification (2).
    ''' </summary>
    Private Shared Function TreeText(ByVal frmBrowser As frmMessageBrowser) As String
        Return ClientSession.OnUI(Function() String.Join(";", frmBrowser.tvwMain.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text)))))
    End Function

    <Fact>
    Public Sub ASentNotificationRaisesTheNoticeAndReadingItShowsItsTextMarksItReadAndFilesItAsAccepted()
        ClientSession.Start()
        ' Cleared so the equality check below sees only the message box text that sending raises.
        ClientSession.Messages.Clear()
        ' The notification window a developer opens with Ctrl+Shift+D: a message to admin.
        ClientSession.OnUI(Sub()
                               Using frmSend As New frmMessageSystemNotification
                                   frmSend.cboCompanies.SelectedIndex = 0
                                   ' Items are matched on ComboItem.Value. First throws if nothing
                                   ' matches, so a missing seed entry fails the test here rather
                                   ' than later.
                                   frmSend.cboCompanySubscribers.SelectedItem = frmSend.cboCompanySubscribers.Items.Cast(Of ComboItem).First(Function(i) i.Value = "Main Office")
                                   frmSend.lstUsers.SetItemChecked(frmSend.lstUsers.Items.IndexOf(frmSend.lstUsers.Items.Cast(Of ComboItem).First(Function(i) i.Value = "admin")), True)
                                   frmSend.txtMessage.Text = "Dock 3 is closed for repairs until Monday."
                                   ' Sending is expected to raise exactly one message box, Message
                                   ' sent.
                                   ReportTests.ClickLink(frmSend.lnkCreateMessage)
                               End Using
                           End Sub)
        Assert.Equal({"Message sent"}, ClientSession.Messages)
        ' The unread count is asked of the message server directly, so it does not depend on any
        ' form being open.
        Dim objMessages As BridaLin.IMessageServer = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IMessageServer)), BridaLin.IMessageServer)
        ' Written as a lambda so each call queries the server again. It is read once after sending
        ' (expecting 1) and once after viewing (expecting 0).
        Dim Unread = Function() objMessages.GetUnreadMessages(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, basMain.pobjUser.UserName).Tables(0).Rows.Count
        Assert.Equal(1, Unread())
        Dim bNotice As Boolean = ClientSession.OnUI(Function()
                                                        ' The check timer's Tick handler is private, so it
                                                        ' is invoked directly instead of waiting for the
                                                        ' timer. The notice is then looked for among the
                                                        ' open, visible forms.
                                                        GetType(frmMDIMain).GetMethod("mtmrCheckMessages_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(basMain.pfrmMDIMain, {basMain.pfrmMDIMain, EventArgs.Empty})
                                                        Return Application.OpenForms.OfType(Of frmSystemNotify).Any(Function(f) f.Visible)
                                                    End Function)
        Assert.True(bNotice)

        Dim frmBrowser As frmMessageBrowser = ClientSession.RunFunction("Tools.Messages")
        ' The New box shows two notifications although only one message is unread, so the box
        ' count covers more than the message just sent.
        Assert.Equal("New:System Notification (2)", TreeText(frmBrowser))
        Dim strNote As String = Nothing
        ' Viewing opens the note modally. The handler keeps the note's text and closes it, so the
        ' view call can return.
        ClientSession.OnDialog = Function(f)
                                     strNote = CType(f, frmMessageNote).txtNote.Text
                                     f.Close()
                                     Return True
                                 End Function
        Dim strRows As String() = ClientSession.OnUI(Function()
                                                         frmBrowser.tvwMain.SelectedNode = frmBrowser.tvwMain.Nodes(0).Nodes(0)
                                                         ' Status, sender and subject are captured before
                                                         ' viewing, because viewing changes the message's
                                                         ' state.
                                                         Dim strShown As String() = frmBrowser.tflvwMessages.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(6).Text).ToArray
                                                         ' Both rows look alike, so the row is chosen by
                                                         ' position. The note text asserted below shows that
                                                         ' row 1 is the message just sent.
                                                         frmBrowser.tflvwMessages.Items(1).Selected = True
                                                         ReportTests.ClickLink(frmBrowser.lnkViewMessage)
                                                         Return strShown
                                                     End Function)
        Assert.Equal({"New|admin|This is a system notification message", "New|admin|This is a system notification message"}, strRows)
        Assert.Equal("Dock 3 is closed for repairs until Monday.", strNote)
        Assert.Equal(0, Unread())
        ClientSession.OnUI(Sub() frmBrowser.Close())

        frmBrowser = ClientSession.RunFunction("Tools.Messages")
        ' After viewing, one notification has moved from New to Accepted.
        Assert.Equal("Accepted:System Notification (1);New:System Notification (1)", TreeText(frmBrowser))
        ClientSession.OnUI(Sub() frmBrowser.Close())
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ReadingADeclinedNoteLeavesItDeclined()
        Dim frmBrowser As frmMessageBrowser = ClientSession.RunFunction("Tools.Messages")
        ' Any dialog raised while declining or viewing is simply closed.
        ClientSession.OnDialog = Function(f)
                                     f.Close()
                                     Return True
                                 End Function
        Try
            ' The seeded note (ID 1) declined from the new box, then read from the declined box.
            ClientSession.OnUI(Sub()
                                   frmBrowser.tvwMain.SelectedNode = frmBrowser.tvwMain.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "New").Nodes(0)
                                   ' Each list item's Tag holds its message ID, and the one with
                                   ' ID 1 is chosen.
                                   frmBrowser.tflvwMessages.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = 1).Selected = True
                                   ReportTests.ClickLink(frmBrowser.lnkDeclineRequest)
                                   frmBrowser.tvwMain.SelectedNode = frmBrowser.tvwMain.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Declined").Nodes(0)
                                   frmBrowser.tflvwMessages.Items(0).Selected = True
                                   ReportTests.ClickLink(frmBrowser.lnkViewMessage)
                               End Sub)
            ' Contains is used because the tree also lists the other boxes.
            Assert.Contains("Declined:System Notification (1)", TreeText(frmBrowser))
            Assert.Empty(ClientSession.Messages)
        Finally
            ' Runs even when an assertion fails, returning message 1 to New so later tests find
            ' the seeded state.
            CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IMessageServer)), BridaLin.IMessageServer).MarkMessageAsNew(basMain.pRequestSettings, basMain.pobjUser.SubscriberID, basMain.pobjUser.CompanyID, basMain.pobjUser.UserName, 1)
            ClientSession.OnUI(Sub() frmBrowser.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SystemMessagesListTheUsersMessagesAndOpenOne()
        Dim frmMessages As frmSystemMessages = ClientSession.RunFunction("Tools.SystemMessages")
        ' Subjects are read from the second column, in the order the list shows them.
        Dim strSubjects As String() = ClientSession.OnUI(Function() frmMessages.tflvwMessages.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
        Assert.Equal(New String() {"Welcome", "Maintenance window"}, strSubjects)

        Dim strMessage As String = Nothing
        ClientSession.OnDialog = Function(f)
                                     ' Kept as subject, colon, text, then the form is closed so
                                     ' the modal show returns.
                                     strMessage = CType(f, frmSystemMessage).txtSubject.Text & ": " & CType(f, frmSystemMessage).txtMessage.Text
                                     f.Close()
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub() ActivateFirst(frmMessages.tflvwMessages))
        ' The list is closed before the assertions, so a failing assertion does not leave it open.
        ClientSession.OnUI(Sub() frmMessages.Close())
        Assert.Equal("Welcome: Your account is ready. Use File, Options to set your defaults.", strMessage)
        Assert.Empty(ClientSession.Messages)
    End Sub

End Class
