Option Compare Text
Imports BridaLin
Public Class frmMessageBrowser
    Inherits frmTFBase

    ''' <summary>
    ''' Image indexes into imgListMain, which InitializeForm assigns as the list's small image list;
    ''' ShowMessages uses them to pick the icon for each message row.
    ''' </summary>
    Private Const NEWMESSAGE As Integer = 0
    Private Const READMESSAGE As Integer = 1
    Private Const SENTMESSAGE As Integer = 2

    ''' <summary>
    ''' Sub-item positions in the "New", "Accepted" and "Declined" column layout from
    ''' SetupColumnHeaders. They must stay in step with both the column order there and the order in
    ''' which ShowMessages adds sub items.
    ''' </summary>
    Private Const SUBITEM_MESSAGEREADDATE As Integer = 2
    Private Const SUBITEM_MESSAGEREFERNCEID As Integer = 8

    ''' <summary>
    ''' Status text of the parent tree node whose messages are listed, such as "New", "Accepted",
    ''' "Declined" or "Sent". ShowMessages sets it. It decides the column layout, which menu items
    ''' and links UpdateUI enables, and whether UpdateMessageStatus allows an action. Under Option
    ''' Compare Text these comparisons ignore case.
    ''' </summary>
    Private mstrMessageBox As String

    ''' <summary>
    ''' Context menu entries added in InitializeForm. They stay Nothing if setup fails before they
    ''' are added, which is why UpdateUI tests them first.
    ''' </summary>
    Private mmnuMarkAsNew As MenuItem
    Private mmnuMarkAsUnread As MenuItem

    ''' <summary>
    ''' Bold fonts are created on first use and cached, so refreshes reuse one Font per control
    ''' instead of making a new one for each bold node or row.
    ''' </summary>
    Private mfntTreeBold As Font
    Private mfntListBold As Font

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeForm()

    End Sub

#Region " AppCode "

    ''' <summary>
    ''' Builds the empty list and the context menu, then loads the status tree. The Finally block
    ''' still resets Modified, refreshes the UI state and restores the cursor if any step throws.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            Cursor.Current = Cursors.WaitCursor

            lblResults.Text = ""
            ' An empty context matches neither branch of SetupColumnHeaders, so the list keeps its
            ' columns until a message type is picked.
            SetupColumnHeaders("")

            mmnuMarkAsNew = tflvwMessages.ContextMenu.MenuItems.Add("Mark As New", New EventHandler(AddressOf MarkAsNew))
            mmnuMarkAsUnread = tflvwMessages.ContextMenu.MenuItems.Add("Mark As Unread", New EventHandler(AddressOf MarkAsUnread))

            PopulateTreeView()

            tflvwMessages.SmallImageList = imgListMain

            ' Opening the browser clears the shared unread count and stops the main window's
            ' message-check timer.
            pintUnreadMessages = 0
            pfrmMDIMain.mtmrCheckMessages.Stop()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Cleared after setup so that building the controls does not leave the form marked as
            ' changed.
            Modified = False
            Me.UpdateUI()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Context-menu handler. Passing the list item as sender sends UpdateMessageStatus to its final
    ''' Else branch, because the item's Name matches neither link name, so the message is marked as
    ''' new.
    ''' </summary>
    Private Sub MarkAsNew(ByVal sender As Object, ByVal e As EventArgs)

        If tflvwMessages.SelectedItems.Count = 1 Then
            UpdateMessageStatus(tflvwMessages.SelectedItems(0), Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected message unread on the server, then rebuilds the tree so the counts and
    ''' the list refresh. UpdateUI shows this menu entry only when exactly one item is selected, so
    ''' index 0 exists.
    ''' </summary>
    Private Sub MarkAsUnread(ByVal sender As Object, ByVal e As EventArgs)
        Dim objMessage As IMessageServer
        Dim intMessageID As Integer

        Try
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            ' The list item's Tag holds the MessageID stored by ShowMessages.
            intMessageID = tflvwMessages.SelectedItems(0).Tag
            objMessage.MarkMessageAsUnread(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, intMessageID)
            PopulateTreeView()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the list columns for a message box. Inbox-style boxes get nine columns and "Sent"
    ''' gets four. Any other context leaves the list untouched.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strContext As String)

        If strContext = "New" Or strContext = "Accepted" Or strContext = "Declined" Then
            With tflvwMessages
                .CanSort = False
                .TFClear()
                .TFAddColumn("ID", 65, HorizontalAlignment.Right)            '0
                .TFAddColumn("Status", 40, HorizontalAlignment.Left)         '1
                .TFAddColumn("Read Date", 40, HorizontalAlignment.Left)      '2
                .TFAddColumn("From", 125, HorizontalAlignment.Left)              '3
                .TFAddColumn("Company", 125, HorizontalAlignment.Left)       '4
                .TFAddColumn("Subscriber", 125, HorizontalAlignment.Left)    '5
                .TFAddColumn("Note", 400, HorizontalAlignment.Left)          '6
                .TFAddColumn("Date", 80, HorizontalAlignment.Left)                  '7
                ' Zero width hides this column, but UpdateMessageStatus still reads the reference
                ' ID back from it through SUBITEM_MESSAGEREFERNCEID.
                .TFAddColumn("MessageReferenceID", 0, HorizontalAlignment.Left) '8


            End With
        ElseIf strContext = "Sent" Then
            With tflvwMessages
                .CanSort = False
                .TFClear()
                .TFAddColumn("ID", 65, HorizontalAlignment.Right)       '0
                .TFAddColumn("Sent To", 250, HorizontalAlignment.Left)  '1
                .TFAddColumn("Note", 400, HorizontalAlignment.Left)     '2
                .TFAddColumn("Date", 80, HorizontalAlignment.Left)      '3

            End With

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from per-status, per-payload-type counts. Each root node is a status
    ''' tagged with its text, and each child is a payload type tagged with its type ID. Afterwards
    ''' it tries to reselect the child the user had before, which in turn reloads the list.
    ''' </summary>
    Private Sub PopulateTreeView()
        Dim tndCurrentParent As TreeNode
        Dim tndMain As TreeNode
        Dim dtMain As DataTable
        Dim drCurrent As DataRow
        Dim objMessage As IMessageServer
        Dim strLastStatus As String
        Dim fntNew As Font
        Dim tndSelected As TreeNode

        Try
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            ' The company option passes 0 in place of the user's subscriber ID. The subscriber
            ' option passes the user's own ID.
            If optViewInCompany.Checked Then
                dtMain = objMessage.GetStatusCountByPayload(pRequestSettings, 0, pobjUser.CompanyID, pobjUser.UserName).Tables(0)
            Else
                dtMain = objMessage.GetStatusCountByPayload(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName).Tables(0)
            End If

            ' The previous selection is saved before Clear so that the same payload type can be
            ' found again among the new nodes.
            tndSelected = tvwMain.SelectedNode
            tvwMain.Nodes.Clear()

            For Each drCurrent In dtMain.Rows

                ' Rows are grouped by comparing each status with the previous row's, so the rows
                ' must arrive ordered by status. For example, rows New/A, New/B, Sent/A give two
                ' roots, New with A and B, and Sent with A. strLastStatus starts as Nothing, so
                ' the first row always opens a root.
                If drCurrent!MessageStatus <> strLastStatus Then
                    tndCurrentParent = tvwMain.Nodes.Add(drCurrent!MessageStatus)
                    tndCurrentParent.Tag = drCurrent!MessageStatus

                End If
                ' Child text shows the count, for example type "A" with 3 messages reads "A (3)".
                tndMain = tndCurrentParent.Nodes.Add(drCurrent!MessagePayloadType & " (" & drCurrent!MessageCount & ")")

                ' Only non-empty groups in the "New" status are bolded, to draw attention to
                ' unread work.
                If drCurrent!MessageCount > 0 And drCurrent!MessageStatus = "New" Then
                    If mfntTreeBold Is Nothing Then mfntTreeBold = New Font(tvwMain.Font, FontStyle.Bold)
                    tndMain.NodeFont = mfntTreeBold
                End If
                tndMain.Tag = drCurrent!MessagePayloadTypeID
                strLastStatus = drCurrent!MessageStatus
            Next

            tvwMain.ExpandAll()
            ' Only the root matching the last shown box is searched. Setting SelectedNode raises
            ' AfterSelect, which runs ShowMessages and reloads the list for that node.
            For Each tndCurrentParent In tvwMain.Nodes
                If tndCurrentParent.Tag = mstrMessageBox AndAlso tndSelected IsNot Nothing Then
                    For Each tndMain In tndCurrentParent.Nodes
                        If tndMain.Tag.ToString = tndSelected.Tag.ToString Then
                            tvwMain.SelectedNode = tndMain
                            ' Exit For leaves only the inner child loop. The outer loop keeps
                            ' checking the remaining roots.
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            fntNew = Nothing
            tndCurrentParent = Nothing
            tndMain = Nothing
            If dtMain IsNot Nothing Then dtMain.Dispose()
            dtMain = Nothing
            drCurrent = Nothing
            objMessage = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Fills the list for the selected tree node. Root nodes show a prompt instead. Child nodes
    ''' fetch that status's messages of that payload type and add one row per message, with sub
    ''' items in exactly the column order SetupColumnHeaders created.
    ''' </summary>
    Private Sub ShowMessages()
        Dim dtMain As DataTable
        Dim tndParent As TreeNode
        Dim objMessage As IMessageServer
        Dim intPayloadTypeID As Integer
        Dim drMain As DataRow
        Dim lviCurrent As ListViewItem
        Dim intCount As Integer
        Dim strLine2 As String
        Try
            Cursor.Current = Cursors.WaitCursor
            tndParent = tvwMain.SelectedNode
            If tndParent Is Nothing Then
                lblResults.Text = ""
                ' Exit Sub inside Try still runs the Finally block, so the wait cursor is reset.
                Exit Sub
            End If
            ' A node with no parent is a status root, not a payload type, so there is nothing to
            ' list. A single full-width column carries the prompt.
            If tndParent.Parent Is Nothing Then
                With tflvwMessages
                    .CanSort = False
                    .TFClear()
                    .TFAddColumn("Select a message type to view messages", .Width, HorizontalAlignment.Left)
                End With

                lblResults.Text = "Select a message type to view messages"
                Exit Sub
            End If
            intCount = 0
            ' Child node tags hold the payload type ID and parent tags hold the status text, both
            ' set in PopulateTreeView.
            intPayloadTypeID = tndParent.Tag
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))

            ' Recorded here so that UpdateUI, UpdateMessageStatus, ViewMessage and later tree
            ' rebuilds know which box is on screen.
            mstrMessageBox = tndParent.Parent.Tag.ToString()

            If optViewInCompany.Checked Then
                dtMain = objMessage.GetMessages(pRequestSettings, 0, pobjUser.CompanyID, pobjUser.UserName, mstrMessageBox, intPayloadTypeID, 0).Tables(0)
            Else
                dtMain = objMessage.GetMessages(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, mstrMessageBox, intPayloadTypeID, 0).Tables(0)
            End If

            SetupColumnHeaders(mstrMessageBox)

            If mstrMessageBox = "New" Or mstrMessageBox = "Accepted" Or mstrMessageBox = "Declined" Then
                For Each drMain In dtMain.Rows

                    lviCurrent = tflvwMessages.Items.Add("#" & drMain!MessageID)
                    ' The MessageID in Tag is what the view, mark and accept actions read back.
                    lviCurrent.Tag = drMain!MessageID
                    intCount += 1
                    lviCurrent.SubItems.Add(drMain!MessageStatus)

                    ' Under Option Compare Text the string comparison ignores case, so the
                    ' upper-cased status still equals "New".
                    If UCase(drMain!MessageStatus) = "New" Then
                        lviCurrent.ImageIndex = NEWMESSAGE
                        If mfntListBold Is Nothing Then mfntListBold = New Font(tflvwMessages.Font, FontStyle.Bold)
                        lviCurrent.Font = mfntListBold
                    Else
                        lviCurrent.ImageIndex = READMESSAGE
                    End If


                    ' A sub item is added on both branches so that later columns keep their
                    ' indexes. An empty Read Date cell is what UpdateUI uses to hide "Mark As
                    ' Unread".
                    If Nz(drMain!ReadDate, Nothing) = Nothing Then
                        lviCurrent.SubItems.Add("")
                    Else
                        lviCurrent.SubItems.Add(FormatDateTime(drMain!ReadDate, DateFormat.GeneralDate))

                    End If

                    strLine2 = drMain!OriginUserName
                    lviCurrent.SubItems.Add(strLine2)
                    lviCurrent.SubItems.Add(drMain!OriginCompanyName)
                    lviCurrent.SubItems.Add(drMain!OriginSubscriberName)

                    lviCurrent.SubItems.Add(Nz(drMain!Note))
                    If Nz(drMain!CreatedDate, Nothing) = Nothing Then
                        lviCurrent.SubItems.Add("")
                    Else
                        lviCurrent.SubItems.Add(FormatDateTime(drMain!CreatedDate, DateFormat.GeneralDate))
                    End If

                    ' Goes into the zero-width column 8, which is read back when the message is
                    ' accepted or declined.
                    lviCurrent.SubItems.Add(drMain!MessageReferenceID)

                Next
            ElseIf mstrMessageBox = "Sent" Then
                For Each drMain In dtMain.Rows

                    lviCurrent = tflvwMessages.Items.Add("#" & drMain!MessageID)
                    lviCurrent.Tag = drMain!MessageID
                    intCount += 1
                    lviCurrent.ImageIndex = READMESSAGE


                    ' The recipient cell joins company and subscriber only when they differ. For
                    ' example, "North" and "North Yard" give "North - North Yard", while "North"
                    ' and "North" give just "North".
                    strLine2 = drMain!RecipientCompanyName
                    If strLine2 <> drMain!RecipientSubscriberName Then
                        strLine2 &= " - " & drMain!RecipientSubscriberName
                    End If
                    lviCurrent.SubItems.Add(strLine2)

                    lviCurrent.SubItems.Add(Nz(drMain!Note))

                    If Nz(drMain!CreatedDate, Nothing) = Nothing Then
                        lviCurrent.SubItems.Add("")
                    Else
                        lviCurrent.SubItems.Add(FormatDateTime(drMain!CreatedDate, DateFormat.GeneralDate))
                    End If


                Next
            End If
            ' Pluralised count, for example 1 gives "1 Message" and 3 gives "3 Messages".
            lblResults.Text = intCount & " Message" & IIf(intCount = 1, "", "s")
            ' Re-runs the layout after the column rebuild so the list and label are sized to the
            ' form again.
            OnResize(New EventArgs())
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            tndParent = Nothing
            objMessage = Nothing
            If dtMain IsNot Nothing Then dtMain.Dispose()
            dtMain = Nothing
            drMain = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Each tree selection, including the one PopulateTreeView restores, reloads the list.
    ''' </summary>
    Private Sub tvwMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMain.AfterSelect
        ShowMessages()
    End Sub


    ''' <summary>
    ''' Lays out the controls from the client size, with fixed 8 and 12 pixel margins and a 4 pixel
    ''' gap. For example, a client width of 800 with panMain 200 wide places panMain at 592. Each
    ''' dimension is adjusted only while the form is at least its minimum size.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                panMain.Left = Me.ClientRectangle.Width - panMain.Width - 8
                ' For example, client width 800, panel 200 and list Left 8 give a list width of
                ' 800 - 200 - 8 - 8 = 584.
                tflvwMessages.Width = Me.ClientRectangle.Width - panMain.Width - 8 - tflvwMessages.Left
                lblResults.Left = tflvwMessages.Left
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' For example, client height 600 and a label 13 high give a list height of 600 -
                ' 12 - 13 - 4 = 571. The label then sits 4 pixels below the list.
                tflvwMessages.Height = Me.ClientRectangle.Height - 12 - lblResults.Height - 4
                fraViewIn.Top = Me.ClientRectangle.Height - fraViewIn.Height - 8
                tvwMain.Height = Me.ClientRectangle.Height - fraViewIn.Height - 8 - 12
                lblResults.Top = tflvwMessages.Top + tflvwMessages.Height + 4
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Modified is cleared before the base closing logic runs, so closing the browser never counts
    ''' as leaving unsaved changes.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Fetches a message and turns its XML payload, taken from the first row of the
    ''' "MessagePayload" table, into a fresh DataSet. Whatever tables and columns the XML describes
    ''' become the tables the merge and accept steps work with. Failures propagate to the caller.
    ''' </summary>
    Private Function GetMessagePayload(ByVal intMessageID As Integer) As DataSet
        Dim objMessage As IMessageServer
        Dim dtsMessage As DataSet
        Dim strPayload As String
        Dim sr As System.IO.StringReader
        Dim xr As System.Xml.XmlTextReader

        Try
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            dtsMessage = objMessage.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, intMessageID)
            strPayload = dtsMessage.Tables("MessagePayload").Rows(0).Item("Payload")

            sr = New System.IO.StringReader(strPayload)

            xr = New System.Xml.XmlTextReader(sr)
            ' With no resolver, the reader does not fetch external entities or DTDs referenced by
            ' the payload text.
            xr.XmlResolver = Nothing
            dtsMessage = New DataSet
            dtsMessage.ReadXml(xr)

            Return dtsMessage

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Opens a preview of the selected message. The payload is loaded, the message is marked read,
    ''' and then a viewer is chosen by the selected tree node's payload type. Bids and contacts open
    ''' read-only dialogs. Notifications open a note dialog that accepts the message when it is in
    ''' the "New" box. Other types raise an error that is shown to the user.
    ''' </summary>
    Private Sub ViewMessage()
        Dim lviCurrent As ListViewItem
        Dim intMessageID As Integer
        Dim intPayloadTypeID As Integer
        Dim dtsContext As DataSet
        Dim dtsMessage As DataSet
        Dim frmCurrent As Form

        Try
            Cursor.Current = Cursors.WaitCursor

            If tflvwMessages.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            lviCurrent = tflvwMessages.SelectedItems(0)

            Dim objLoadServer As ILoads
            Dim objBidServer As IBids
            Dim objContactServer As IContacts
            Dim objSysUtils As ISystemUtilities
            Dim objMessage As IMessageServer

            objLoadServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
            objBidServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))
            objContactServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            objSysUtils = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))

            intPayloadTypeID = tvwMain.SelectedNode.Tag
            intMessageID = lviCurrent.Tag

            ' The payload is fetched before marking read, so a message whose payload cannot be
            ' loaded stays unmarked.
            dtsMessage = GetMessagePayload(intMessageID)

            objMessage.MarkMessageAsRead(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, intMessageID)

            Select Case intPayloadTypeID
                Case IMessageServer.PayloadType.BIDREQUEST

                    ' Requesting ID -1 returns a blank bid DataSet whose table layout receives the
                    ' payload rows through the merge.
                    dtsContext = objBidServer.GetBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                    dtsContext = MergeMessagePayloadIntoBlankDataset(dtsMessage, dtsContext)
                    ' BidID is forced to -1 so the previewed bid carries no real bid identity.
                    dtsContext.Tables("Bids").Rows(0)("BidID") = -1
                    frmCurrent = New frmBid(False, pobjUser.DefaultSystemOfMeasurement)
                    With DirectCast(frmCurrent, frmBid)
                        .ReturnForm = Me
                        .IsReadOnly = True
                        .SetBidDataSet(dtsContext)
                        .ShowDialog(pfrmMDIMain)
                    End With
                Case IMessageServer.PayloadType.CONTACT

                    dtsContext = objContactServer.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, True)

                    ' Rows in the blank contact are cleared so that only the merged payload rows
                    ' remain.
                    dtsContext.Clear()
                    dtsContext = MergeMessagePayloadIntoBlankDataset(dtsMessage, dtsContext)

                    frmCurrent = New frmContact
                    With DirectCast(frmCurrent, frmContact)
                        .ReturnForm = Me
                        .SetContactDataset(dtsContext)
                        .IsReadOnly = True
                        .Text = "Message Preview"
                        .ShowDialog(pfrmMDIMain)
                    End With

                Case IMessageServer.PayloadType.SYSTEMNOTIFICATION

                    frmCurrent = New frmMessageNote
                    With DirectCast(frmCurrent, frmMessageNote)
                        .ReturnForm = Me
                        .SetPayloadDataset(dtsMessage)
                        .ShowDialog(pfrmMDIMain)

                        'If we get here, then we read the note and accepted it.
                        If mstrMessageBox = "New" Then Me.UpdateMessageStatus(lnkAcceptRequest, Nothing)
                    End With

                ' Unknown payload types end up in the Catch block, which shows this text to the
                ' user.
                Case Else
                    Throw New Exception("There is not a reader currently configured for reading messages of type " & tvwMain.SelectedNode.Tag & ".")

            End Select
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialogs are modal, so the form can be disposed here once ShowDialog has
            ' returned.
            If frmCurrent IsNot Nothing Then frmCurrent.Dispose()
            frmCurrent = Nothing
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Appends every payload row to the same-named table of objDS and copies only the columns whose
    ''' names exist in both. For example, payload columns BidID, Note and Extra against destination
    ''' columns BidID and Note copy two values and skip Extra. Columns absent from the payload keep
    ''' their NewRow defaults. Payload tables with no counterpart are skipped. The same objDS
    ''' instance is returned, now holding the added rows.
    ''' </summary>
    Private Function MergeMessagePayloadIntoBlankDataset(ByVal objDSMessagePayload As DataSet, ByVal objDS As DataSet) As DataSet
        Dim drMessagePayload As DataRow
        Dim drDestination As DataRow
        Dim dtMessagePayload As DataTable
        Dim dcMessagePayload As DataColumn
        Dim dcDestination As DataColumn
        Dim blnWritable As Boolean

        Try
            For Each dtMessagePayload In objDSMessagePayload.Tables
                'Only copy fields that exist in both tables

                'Only copy messages for tables which exist both datasets.
                If objDS.Tables(dtMessagePayload.TableName) IsNot Nothing Then
                    For Each drMessagePayload In dtMessagePayload.Rows
                        drDestination = objDS.Tables(dtMessagePayload.TableName).NewRow

                        ' Under Option Compare Text the column-name match ignores case. A
                        ' destination lookup by the payload's column name then finds the same
                        ' column.
                        For Each dcMessagePayload In dtMessagePayload.Columns
                            blnWritable = False
                            For Each dcDestination In objDS.Tables(dtMessagePayload.TableName).Columns
                                If dcMessagePayload.ColumnName = dcDestination.ColumnName Then
                                    blnWritable = True
                                    Exit For
                                End If
                            Next

                            If blnWritable Then drDestination(dcMessagePayload.ColumnName) = drMessagePayload(dcMessagePayload.ColumnName)

                        Next

                        'The blank dataset's dataset will now contain the object and children.
                        objDS.Tables(dtMessagePayload.TableName).Rows.Add(drDestination)

                    Next
                End If
            Next

            ' Constraint failures while adding rows are thrown back to the caller.
            Return objDS

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub tflvwMessages_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwMessages.ItemActivate
        ViewMessage()
    End Sub

    Private Sub optViewIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optViewInSubscriber.CheckedChanged, optViewInCompany.CheckedChanged
        ' HasBeenShown keeps radio-button changes made before the form is first shown from
        ' querying the server.
        If Me.HasBeenShown Then PopulateTreeView()
    End Sub

    Private Sub lnkViewMessage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewMessage.LinkClicked
        ViewMessage()
    End Sub

    ''' <summary>
    ''' Accepts, declines or marks as new the selected message, chosen by the sender's Name. Accept
    ''' runs AcceptMessage first and marks the message accepted only if that succeeds. Any
    ''' exception, including a false server result, is shown to the user, and the tree is rebuilt
    ''' only on success.
    ''' </summary>
    Private Sub UpdateMessageStatus(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeclineRequest.LinkClicked, lnkAcceptRequest.LinkClicked
        Dim lviCurrent As ListViewItem
        Dim objMessage As IMessageServer
        Dim intMessagePayloadTypeID As Integer
        Dim intMessageReferenceID As Integer
        Dim intMessageID As Integer
        Dim blnSuccess As Boolean

        Try
            If tflvwMessages.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The "Sent" layout has no hidden reference column, so reading sub item 8 below would
            ' fail there.
            If mstrMessageBox = "Sent" Then
                Throw New Exception("You cannot perform this action on items in your sent box.")
            End If

            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))

            lviCurrent = tflvwMessages.SelectedItems(0)
            intMessagePayloadTypeID = tvwMain.SelectedNode.Tag
            intMessageID = lviCurrent.Tag
            ' The hidden column's text is converted to an Integer. A blank or non-numeric value
            ' throws and is reported by the Catch block.
            intMessageReferenceID = lviCurrent.SubItems(SUBITEM_MESSAGEREFERNCEID).Text

            ' Late-bound Name lookup. The accept and decline links select their branches, and any
            ' other sender, such as the list item from MarkAsNew, falls through to mark as new.
            If sender.Name = "lnkAcceptRequest" Then
                ' If AcceptMessage throws, the server call is skipped and the message keeps its
                ' status.
                Me.AcceptMessage(intMessageID, intMessagePayloadTypeID, intMessageReferenceID)
                blnSuccess = objMessage.MarkMessageAsAccepted(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, intMessageID)
            ElseIf sender.Name = "lnkDeclineRequest" Then
                blnSuccess = objMessage.MarkMessageAsDeclined(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, intMessageID)
            Else
                blnSuccess = objMessage.MarkMessageAsNew(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, pobjUser.UserName, intMessageID)
            End If

            If blnSuccess = False Then
                Throw New Exception("An error has occured marking this message.")
            End If
            ' The rebuild restores the tree selection, which reloads the list through AfterSelect.
            PopulateTreeView()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objMessage = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets menu visibility and link state from the selection count and the current box. And does
    ''' not short-circuit, so each expression evaluates both sides.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        If mmnuMarkAsNew IsNot Nothing Then
            ' "Mark As New" is offered for exactly one selected message in the "Declined" or
            ' "Accepted" boxes.
            mmnuMarkAsNew.Visible = ((tflvwMessages.SelectedItems.Count = 1) And ((mstrMessageBox = "Declined") Or (mstrMessageBox = "Accepted")))
        End If
        If mmnuMarkAsUnread IsNot Nothing Then
            mmnuMarkAsUnread.Visible = ((tflvwMessages.SelectedItems.Count = 1) And (mstrMessageBox = "New"))
            ' The nested test reads SelectedItems(0) only after the count was found to be 1. An
            ' empty Read Date cell means the message was never read, so marking it unread is not
            ' offered.
            If mmnuMarkAsUnread.Visible = True Then
                mmnuMarkAsUnread.Visible = Not (tflvwMessages.SelectedItems(0).SubItems(SUBITEM_MESSAGEREADDATE).Text = "")
            End If
        End If

        ' Accept and Decline apply only to a single message in the "New" box.
        lnkAcceptRequest.Enabled = ((tflvwMessages.SelectedItems.Count = 1) And (mstrMessageBox = "New"))
        lnkDeclineRequest.Enabled = ((tflvwMessages.SelectedItems.Count = 1) And (mstrMessageBox = "New"))

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Acts on an accepted message by payload type. A bid request becomes a saved quote opened in a
    ''' new window. A contact opens as a new editable contact. A notification needs nothing. Any
    ''' failure is rethrown to UpdateMessageStatus, which then skips marking the message accepted.
    ''' </summary>
    Private Sub AcceptMessage(ByVal intMessageID As Integer, ByVal intMessagePayloadType As Integer, ByVal intMessageReferenceID As Integer)
        Try
            Dim dtsCurrent As DataSet
            Dim dtsMessage As DataSet
            Dim objBidServer As IBids
            Dim objContactServer As IContacts
            Dim objTFConnectorServer As ITFConnectors
            Dim objMessage As IMessageServer
            Dim objBid As BridaLin.ClientObjects.clsQuote
            Dim intOriginatingCompanyID As Integer
            Dim intOriginatingSubscriberID As Integer
            Dim strOriginatingSubscriberCompanyName As String
            Dim strOriginatingSubscriberName As String
            Dim strTFConnector As String
            Dim drCurrent As DataRow
            Dim dtsTFConnectorContacts As DataSet

            objBidServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))
            objTFConnectorServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin"))
            objMessage = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            objContactServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

            dtsCurrent = GetMessagePayload(intMessageID)

            ' The sender's IDs and names come from the first row of the message's first table.
            drCurrent = objMessage.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, intMessageID).Tables(0).Rows(0)

            If drCurrent Is Nothing Then
                Throw New Exception("Data row could not be found.")
            End If

            intOriginatingCompanyID = drCurrent("OriginCompanyID")
            intOriginatingSubscriberID = drCurrent("OriginSubscriberID")
            strOriginatingSubscriberCompanyName = drCurrent("OriginCompanyName")
            strOriginatingSubscriberName = drCurrent("OriginUserFirstName") & " " & drCurrent("OriginUserLastName")

            ' All connectors are fetched with empty filters and scanned for the sender's company
            ' and subscriber pair. When several rows match, the last one wins. With none,
            ' strTFConnector stays Nothing, which VB compares equal to "".
            dtsTFConnectorContacts = objTFConnectorServer.FindTFConnectors(pRequestSettings, 0, 0, "", "", "", "", "", "", "", "")

            For Each drCurrent In dtsTFConnectorContacts.Tables(0).Rows
                If (drCurrent("CompanyID") = intOriginatingCompanyID) And (drCurrent("SubscriberID") = intOriginatingSubscriberID) Then
                    strTFConnector = drCurrent("TFConnector")
                End If
            Next

            Select Case intMessagePayloadType
                Case IMessageServer.PayloadType.BIDREQUEST
                    Dim frmBid As Form
                    'Make sure that the contact exists.

                    If strTFConnector = "" Then Throw New Exception("This message cannot be accepted because the TFConnector could not be found for this contact: " & strOriginatingSubscriberCompanyName)
                    ' The connector must map to a contact in the user's own directory, whose first
                    ' row supplies the order and bill-to fields below.
                    Dim dtsTFCContact As DataSet = objTFConnectorServer.GetTFConnectorContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strTFConnector)
                    If dtsTFCContact.Tables(0).Rows.Count = 0 Then Throw New Exception("This message cannot be accepted because you do not have a contact in your directory for this TFConnector: " & strTFConnector)

                    ' A blank bid (ID -1) gives the table layout into which the payload is merged
                    ' before it is attached to a new quote.
                    dtsMessage = objBidServer.GetBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                    dtsMessage = MergeMessagePayloadIntoBlankDataset(dtsCurrent, dtsMessage)
                    objBid = New BridaLin.ClientObjects.clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)
                    ' QuoteID 0 makes the quote new rather than an existing order.
                    objBid.QuoteID = 0
                    objBid.AddBidToQuote(dtsMessage)


                    With objBid.QuoteDataRow
                        .Item("OrderContactID") = dtsTFCContact.Tables(0).Rows(0).Item("ContactID")
                        .Item("OrderContactCode") = dtsTFCContact.Tables(0).Rows(0).Item("ContactCode")
                        .Item("OrderContactName") = dtsTFCContact.Tables(0).Rows(0).Item("ContactName")
                        .Item("OrderContactPersonName") = strOriginatingSubscriberName

                        .Item("BillToContactID") = dtsTFCContact.Tables(0).Rows(0).Item("ContactID")
                        .Item("BillToName") = dtsTFCContact.Tables(0).Rows(0).Item("ContactName")
                        .Item("BillToStreet") = dtsTFCContact.Tables(0).Rows(0).Item("ContactStreet")
                        .Item("BillToCity") = dtsTFCContact.Tables(0).Rows(0).Item("ContactCity")
                        .Item("BillToState") = dtsTFCContact.Tables(0).Rows(0).Item("ContactState")
                        .Item("BillToZip") = dtsTFCContact.Tables(0).Rows(0).Item("ContactZip")
                        .Item("BillToCountry") = dtsTFCContact.Tables(0).Rows(0).Item("ContactCountry")

                        .Item("MethodOfPayment") = "3P"
                        ' A number is generated only when the merged data left OrderNumber empty.
                        If Nz(.Item("OrderNumber")) = "" Then .Item("OrderNumber") = objBid.GenerateQuoteNumber

                        ' Links the saved quote back to the message reference read from the hidden
                        ' list column.
                        .Item("MessageReferenceID") = intMessageReferenceID
                    End With

                    ' Line items come from "LoadOrderItems" when the payload has that table,
                    ' otherwise from "CustomerOrderItems". With neither, the quote keeps whatever
                    ' items AddBidToQuote produced.
                    Dim dtLoadItems As DataTable = Nothing
                    If dtsCurrent.Tables("LoadOrderItems") IsNot Nothing Then
                        dtLoadItems = dtsCurrent.Tables("LoadOrderItems")
                    ElseIf dtsCurrent.Tables("CustomerOrderItems") IsNot Nothing Then
                        dtLoadItems = dtsCurrent.Tables("CustomerOrderItems")
                    End If

                    If dtLoadItems IsNot Nothing Then
                        Dim drLoadItem As DataRow
                        Dim drNewLoadItem As DataRow

                        ' Existing items are cleared so the payload's items replace them rather
                        ' than adding to them.
                        objBid.QuoteDataSet.Tables("CustomerOrderItems").Clear()
                        For Each drLoadItem In dtLoadItems.Rows
                            drNewLoadItem = objBid.QuoteDataSet.Tables("CustomerOrderItems").NewRow
                            ' Each copied item is keyed to the quote's CustomerOrderID so that it
                            ' belongs to the new quote.
                            drNewLoadItem.Item("CustomerOrderID") = objBid.QuoteDataRow("CustomerOrderID")
                            drNewLoadItem.Item("ItemCode") = drLoadItem.Item("ItemCode")
                            drNewLoadItem.Item("ItemDescription") = drLoadItem.Item("ItemDescription")
                            drNewLoadItem.Item("FreightClass") = drLoadItem.Item("FreightClass")
                            drNewLoadItem.Item("Pieces") = drLoadItem.Item("Pieces")
                            drNewLoadItem.Item("Pallets") = drLoadItem.Item("Pallets")
                            drNewLoadItem.Item("Length") = drLoadItem.Item("Length")
                            drNewLoadItem.Item("Width") = drLoadItem.Item("Width")
                            drNewLoadItem.Item("Height") = drLoadItem.Item("Height")
                            drNewLoadItem.Item("ActualWeight") = drLoadItem.Item("ActualWeight")
                            drNewLoadItem.Item("DimWeight") = drLoadItem.Item("DimWeight")
                            drNewLoadItem.Item("Cube") = drLoadItem.Item("Cube")

                            objBid.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(drNewLoadItem)
                        Next
                    End If

                    objBid.SaveQuote(True, "", "", False, False)
                    frmBid = New frmQuote
                    With DirectCast(frmBid, frmQuote)
                        .MdiParent = pfrmMDIMain
                        .SetQuoteID(objBid.QuoteDataRow("CustomerOrderID"), False)
                        ' The quote form is shown only if it actually loaded the saved
                        ' CustomerOrderID. Otherwise it is disposed unshown.
                        If .QuoteID = objBid.QuoteDataRow("CustomerOrderID") Then
                            frmBid.Show()
                        Else
                            frmBid.Dispose()
                        End If
                    End With

                Case IMessageServer.PayloadType.CONTACT
                    Dim frmCurrent As Form
                    Dim dtsContext As DataSet

                    'Since it's a new contact, start with a blank one.
                    dtsContext = objContactServer.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, True)
                    ' The blank contact's rows are cleared so only the merged payload rows remain.
                    ' The form is then shown non-modally as an MDI child for editing.
                    dtsContext.Clear()
                    dtsContext = MergeMessagePayloadIntoBlankDataset(dtsCurrent, dtsContext)
                    frmCurrent = New frmContact
                    With DirectCast(frmCurrent, frmContact)
                        .MdiParent = pfrmMDIMain
                        .SetContactDataset(dtsContext)
                        .Show()
                    End With

                ' Notifications need no follow-up action, so accepting them only leads to the
                ' status change in UpdateMessageStatus.
                Case IMessageServer.PayloadType.SYSTEMNOTIFICATION

                ' Reaches UpdateMessageStatus as an exception, so the message is not marked
                ' accepted.
                Case Else
                    Throw New Exception("There is not a message acceptor configured for this message type.")

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub



#End Region
End Class
