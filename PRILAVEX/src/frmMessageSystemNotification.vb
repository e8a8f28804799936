' Lets a user send a system-notification message to one subscriber of a company, or to chosen
' logins of that subscriber. The company combo is filled once on construction, choosing a company
' fills the subscriber combo, and choosing a subscriber fills the checked user list. The shared
' Populating flag stops the selection handlers from running while lists are filled in code, and
' UpdateUI enables each control only once the one above it has a selection. The link handler
' checks the choices, builds the recipient and payload DataSets, and passes them to the message
' server.
Option Compare Text

Public Class frmMessageSystemNotification

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Dim dtCompanies As DataTable
        Dim dr As DataRow

        Try
            MyBase.TFInitializeForm()

            ' Populating stays True while cboCompanies is filled, so its SelectedIndexChanged
            ' handler exits early instead of querying subscribers.
            Populating = True

            dtCompanies = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetCompanies(pRequestSettings).Tables(0)

            For Each dr In dtCompanies.Rows
                cboCompanies.Items.Add(New ComboItem(CType(dr("CompanyName"), String), CType(dr("CompanyID"), Integer)))
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The Finally block runs even if the remote call fails, so Populating is always
            ' cleared and UpdateUI still sets control states.
            If dtCompanies Is Nothing = False Then dtCompanies.Dispose()
            dr = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Enabling cascades: the subscriber combo needs a selected company with non-empty text, and
    ''' lstUsers needs a selected subscriber with non-empty text, so the blank subscriber entry
    ''' leaves lstUsers disabled.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        If cboCompanies.SelectedItem Is Nothing = True Then
            cboCompanySubscribers.Enabled = False
        Else
            cboCompanySubscribers.Enabled = cboCompanies.Text <> ""
        End If

        If cboCompanySubscribers.SelectedItem Is Nothing = True Then
            lstUsers.Enabled = False
        Else
            lstUsers.Enabled = cboCompanySubscribers.Text <> ""
        End If
    End Sub

    ''' <summary>
    ''' Reloads the subscriber combo for the newly chosen company and empties the user list so no
    ''' logins from the previous company remain.
    ''' </summary>
    Private Sub cboCompanies_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCompanies.SelectedIndexChanged
        Dim intCompanyID As Integer
        Dim cboSubscribers As ComboBox
        Dim dtSubscribers As DataTable
        Dim dr As DataRow

        Try
            If Populating = True Then Exit Sub
            If cboCompanies.SelectedItem Is Nothing = True Then Exit Sub

            intCompanyID = DirectCast(cboCompanies.SelectedItem, ComboItem).ID  'get selected company

            dtSubscribers = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetCompanySubscribers(pRequestSettings, intCompanyID).Tables(0)

            cboSubscribers = cboCompanySubscribers
            cboSubscribers.Items.Clear()

            ' A blank entry with ID 0 goes first, so nothing real is chosen by default;
            ' lnkCreateMessage rejects ID 0.
            cboSubscribers.Items.Add(New ComboItem("", 0))
            For Each dr In dtSubscribers.Rows
                cboSubscribers.Items.Add(New ComboItem(CType(dr("SubscriberName"), String), CType(dr("SubscriberID"), Integer), CType(dr("CompanyName"), String)))
            Next

            ' Items always holds at least the blank entry here. Moving from the -1 left by Clear
            ' to index 0 raises cboCompanySubscribers_SelectedIndexChanged, which ends by calling
            ' UpdateUI.
            If cboSubscribers.Items.Count > 0 Then cboSubscribers.SelectedIndex = 0
            cboSubscribers = Nothing

            lstUsers.Items.Clear()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtSubscribers Is Nothing = False Then dtSubscribers.Dispose()
            dr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Setting Populating to True blocks re-entry while lstUsers is rebuilt. The Finally block
    ''' still resets it, clears Modified and calls UpdateUI when the early Exit Sub lines run.
    ''' </summary>
    Private Sub cboCompanySubscribers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCompanySubscribers.SelectedIndexChanged
        Try
            If Populating = True Then Exit Sub
            Populating = True

            If cboCompanies.SelectedItem Is Nothing = True Then Exit Sub
            If cboCompanySubscribers.SelectedItem Is Nothing = True Then Exit Sub

            Dim dr As DataRow
            Dim intCompanyID As Integer
            Dim intSubscriberID As Integer
            Dim dtSubscriberLogins As DataTable

            intCompanyID = DirectCast(cboCompanies.SelectedItem, ComboItem).ID  'get selected company
            intSubscriberID = DirectCast(cboCompanySubscribers.SelectedItem, ComboItem).ID

            ' All subscriber logins are fetched and then filtered on the client rather than
            ' requested per subscriber.
            dtSubscriberLogins = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetSubscriberLogins(pRequestSettings).Tables(0)

            With lstUsers
                .Items.Clear()

                ' The filter is a DataTable.Select expression, for example company 5 and
                ' subscriber 12 give "CompanyID = 5 AND SubscriberID = 12". Each list entry shows
                ' UserName and keeps SubscriberLoginID as its ID.
                For Each dr In dtSubscriberLogins.Select("CompanyID = " & intCompanyID & " AND SubscriberID = " & intSubscriberID)
                    .Items.Add(New ComboItem(CType(dr("UserName"), String), CType(dr("SubscriberLoginID"), Integer)))
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
            Modified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' A failed check throws an exception, and the Catch block shows it through ShowErrorMsg, so
    ''' nothing is sent.
    ''' </summary>
    Private Sub lnkCreateMessage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateMessage.LinkClicked
        Try
            If cboCompanies.SelectedItem Is Nothing = True Then Throw New Exception("Company must be picked.")
            If cboCompanySubscribers.SelectedItem Is Nothing = True OrElse DirectCast(cboCompanySubscribers.SelectedItem, ComboItem).ID = 0 Then Throw New Exception("Subscriber must be picked.")
            If txtMessage.Text = "" Then Throw New Exception("You must have a message to send.")

            ' With no users checked, the user must confirm with Yes, otherwise the handler returns
            ' before building anything.
            If lstUsers.CheckedItems.Count = 0 Then
                If MsgBox("You haven't selected any users.  This will be a subscriber message.  Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            Dim intCompanyID As Integer
            Dim intSubscriberID As Integer
            Dim dsDataToSend As DataSet
            Dim dtData As DataTable
            Dim dr As DataRow
            Dim cmbItem As ComboItem
            Dim objMessages As BridaLin.IMessageServer
            Dim dsRecipients As DataSet

            objMessages = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin")), BridaLin.IMessageServer)

            intCompanyID = DirectCast(cboCompanies.SelectedItem, ComboItem).ID  'get selected company
            intSubscriberID = DirectCast(cboCompanySubscribers.SelectedItem, ComboItem).ID

            dsRecipients = New DataSet
            dsRecipients.Tables.Add(New DataTable("Recipients"))

            ' The columns are added without a type, so they default to String and the integer IDs
            ' are stored as text.
            With dsRecipients.Tables("Recipients")
                .Columns.Add("CompanyID")
                .Columns.Add("SubscriberID")
                .Columns.Add("UserName")
            End With

            If lstUsers.CheckedItems.Count = 0 Then  'will be only one row, to send to everyone in subscriber
                dr = dsRecipients.Tables("Recipients").NewRow
                dr("CompanyID") = intCompanyID
                dr("SubscriberID") = intSubscriberID
                dr("UserName") = ""
                dsRecipients.Tables("Recipients").Rows.Add(dr)
            Else
                ' Only checked items with a non-empty Value become rows, each with the same
                ' company and subscriber IDs.
                For Each cmbItem In lstUsers.CheckedItems
                    If cmbItem.Value <> "" Then
                        dr = dsRecipients.Tables("Recipients").NewRow
                        dr("CompanyID") = intCompanyID
                        dr("SubscriberID") = intSubscriberID
                        dr("UserName") = cmbItem.Value
                        dsRecipients.Tables("Recipients").Rows.Add(dr)
                    End If
                Next
            End If

            ' The payload is a one-table DataSet holding one row with the message text in its
            ' Message column.
            dsDataToSend = New DataSet
            dtData = New DataTable
            dtData.Columns.Add("Message")
            dsDataToSend.Tables.Add(dtData)

            dr = dtData.NewRow
            dr("Message") = txtMessage.Text
            dtData.Rows.Add(dr)

            ' The sender is the logged-in user's company, subscriber and user name, not the
            ' company and subscriber chosen on the form.
            objMessages.SendMessage(pRequestSettings, _
                                    pobjUser.CompanyID, _
                                    pobjUser.SubscriberID, _
                                    dsRecipients, _
                                    BridaLin.IMessageServer.PayloadType.SYSTEMNOTIFICATION, _
                                    dsDataToSend, _
                                    "This is a system notification message", _
                                    pobjUser.UserName)
            MsgBox("Message sent")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

End Class
