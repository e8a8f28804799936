' Handles the load form's workflow-status menu items and its dispatch, assign, tracking and
' sales-rep links. Workflow and assignment changes go to the remote ILoads service first. Only
' after that call returns without error are the matching columns of mobjLoad.LoadDataRow updated,
' so the form mirrors the server without reloading. The Populating flag is saved, raised and then
' restored to its previous value around the form updates in RefreshLoadStatus and the assign
' handler. Invoice-related links find rows in the LoadInvoices table by the screen ID stored in a
' list item's Tag. Each handler catches its own errors and shows them through
' basErrorHandler.ShowErrorMsg.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects
Imports BridaLin

Partial Public Class frmLoad
	Inherits frmTFBase

    ''' <summary>
    ''' Shared handler for the workflow-status menu items: the sender tells which item was clicked
    ''' and so picks the status ID, which is sent to the server with the notes text. The description
    ''' strings written afterwards are local copies that RefreshLoadStatus uses for display.
    ''' </summary>
    Private Sub ChangeWorkflowStatus(sender As Object, e As EventArgs)
        Dim objLoads As ILoads
        Dim intWorkflowStatusID As Integer
        Try
            objLoads = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
            If sender Is mmnuRemoveWorkflowStatus Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.None
            ElseIf sender Is mmnuChangeWorkflowStatusNeedsReview Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.NeedsReview
            ElseIf sender Is mmnuChangeWorkflowStatusWaitingForRateConf Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.WaitingForRateConf
            ElseIf sender Is mmnuChangeWorkflowStatusConfirmPayment Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.ConfirmPayment
            ElseIf sender Is mmnuChangeWorkflowStatusReadyForDispatch Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.ReadyForDispatch
            ElseIf sender Is mmnuChangeWorkflowStatusHold Then
                intWorkflowStatusID = clsTFEnums.WorkflowStatusID.OnHold
            End If
            ' A False result is turned into an exception, so the local row is left unchanged and
            ' the Catch block shows the failure.
            If objLoads.UpdateLoadWorkflowStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadID, intWorkflowStatusID, txtWorkflowStatusNotes.Text, pobjUser.UserName) = False Then Throw New Exception("Status update failed.")
            mobjLoad.LoadDataRow("WorkflowStatusID") = intWorkflowStatusID
            Select Case intWorkflowStatusID
                Case clsTFEnums.WorkflowStatusID.None
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = ""
                Case clsTFEnums.WorkflowStatusID.NeedsReview
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = "Needs Review"
                Case clsTFEnums.WorkflowStatusID.WaitingForRateConf
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = "Waiting For Rate Conf"
                Case clsTFEnums.WorkflowStatusID.ConfirmPayment
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = "Confirm Payment"
                Case clsTFEnums.WorkflowStatusID.ReadyForDispatch
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = "Ready For Dispatch"
                Case clsTFEnums.WorkflowStatusID.OnHold
                    mobjLoad.LoadDataRow("WorkflowStatusDescription") = "On Hold"
            End Select
            Me.mobjLoad.LoadDataRow("WorkflowStatusNotes") = Me.txtWorkflowStatusNotes.Text
            RefreshLoadStatus()
        Catch exGeneral As Exception
            basErrorHandler.ShowErrorMsg(exGeneral, False)
        Finally
            ' Runs whether or not the update succeeded.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the status box text from the row. With no workflow status only the load status shows;
    ''' otherwise it is the workflow description, " - ", then the load status, e.g. "On Hold - "
    ''' followed by the load status description. Nz treats a null WorkflowStatusID as 0.
    ''' </summary>
    Private Sub RefreshLoadStatus()
        Dim blnIsPopulating As Boolean
        blnIsPopulating = Populating
        Try
            Populating = True
            If Nz(mobjLoad.LoadDataRow("WorkflowStatusID"), 0) = clsTFEnums.WorkflowStatusID.None Then
                txtLoadStatus.Text = mobjLoad.LoadDataRow("LoadStatusDescription").ToString
            Else
                txtLoadStatus.Text = mobjLoad.LoadDataRow("WorkflowStatusDescription").ToString & " - " & mobjLoad.LoadDataRow("LoadStatusDescription").ToString
            End If
        Finally
            ' Restoring the saved value rather than False keeps an outer populate pass still
            ' flagged when this runs inside one.
            Populating = blnIsPopulating
        End Try
    End Sub

    Private Sub lnkDispatch_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDispatch.LinkClicked
        Dim intLoadStopScreenID As Integer
        Try
            ' Dispatch needs a saved load with at least one stop. It starts from the first stop in
            ' the list, whose Tag holds that stop's screen ID, and the load is saved only when
            ' DispatchStop returns True.
            If mobjLoad.AddNew Then Throw New Exception("Load has not been saved.")
            If Me.tflvwStops.Items.Count = 0 Then
                Throw New Exception("No stops found!")
            End If
            intLoadStopScreenID = Me.tflvwStops.Items(0).Tag
            If DispatchStop(intLoadStopScreenID) Then
                SaveLoad(True)
            End If
        Catch exGeneral As Exception
            basErrorHandler.ShowErrorMsg(exGeneral, False)
        End Try
    End Sub

    Private Sub lnkAssign_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAssign.LinkClicked
        Dim strResult As String
        Dim strUserName As String
        Dim blnIsPopulating As Boolean = False

        Try
            blnIsPopulating = Populating
            Populating = True
            'If assigned to no one, assign to current user.  If assigned to current user, unassign user.  If assigned to 
            'another user, display error message to assigned user.

            Dim intSubscriberLoginID As Integer
            ' Users whose login name is in this fixed list pick any subscriber login from a
            ' selection dialog instead of using the self-assign or release toggle. Cancelling that
            ' dialog exits before any server call.
            If pobjUser.UserName = "user1@carrier.example" Or pobjUser.UserName = "user2@carrier.example" Or pobjUser.UserName = "user3" Or pobjUser.UserName = "user4" Or pobjUser.UserName = "user5@carrier.example" Then
                Dim frmUserSelect As New frmSelectUser("SubscriberLogin")
                frmUserSelect.ShowDialog(pfrmMDIMain)
                If frmUserSelect.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    intSubscriberLoginID = frmUserSelect.SubscriberLoginID
                End If
            ElseIf Nz(mobjLoad.LoadDataRow("AssignedToSubscriberLoginID"), 0) = 0 Then
                strResult = MsgBox("Are you sure you want to assign this load to yourself?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                intSubscriberLoginID = pobjUser.SubscriberLoginID 'Assign to current user.
            ElseIf Nz(mobjLoad.LoadDataRow("AssignedToSubscriberLoginID"), 0) = pobjUser.SubscriberLoginID Then
                strResult = MsgBox("Are you sure you want to release this load?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                ' -1 is sent to the server to release the load; the local row then stores 0 as the
                ' unassigned value.
                intSubscriberLoginID = -1
            Else
                ' A load held by another user cannot be taken over here; the message names the
                ' current holder twice.
                Throw New Exception("This load is currently assigned to " & mobjLoad.LoadDataRow("AssignedToName").ToString & "." & vbNewLine & mobjLoad.LoadDataRow("AssignedToName").ToString & " must release the load before you can assign it to yourself.")
            End If
            ' Declining either confirmation exits here, before the server is called.
            If strResult = MsgBoxResult.No Then Exit Sub
            ' The server's return value becomes the displayed assignee name for both assign and
            ' release.
            strUserName = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).AssignLoadToUser(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadID, intSubscriberLoginID, pobjUser.UserName)
            txtAssignedToUser.Text = strUserName
            If intSubscriberLoginID > 0 Then
                mobjLoad.LoadDataRow("AssignedToSubscriberLoginID") = intSubscriberLoginID
                ' The login name is known locally only when the chosen login is the current user's
                ' own, so for anyone else picked in the dialog it is stored blank.
                mobjLoad.LoadDataRow("AssignedToUserName") = If(intSubscriberLoginID = pobjUser.SubscriberLoginID, pobjUser.UserName, "")
                mobjLoad.LoadDataRow("AssignedToName") = strUserName
            Else
                mobjLoad.LoadDataRow("AssignedToSubscriberLoginID") = 0
                mobjLoad.LoadDataRow("AssignedToUserName") = ""
                mobjLoad.LoadDataRow("AssignedToName") = strUserName
            End If
        Catch exGeneral As Exception
            basErrorHandler.ShowErrorMsg(exGeneral, False)
        Finally
            Populating = blnIsPopulating
        End Try
    End Sub

    Private Sub lnkTFTrack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTFTrack.LinkClicked
        Dim intLoadInvoiceScreenID As Integer

        Dim frm As frmTrackLoad

        Try
            ' Tracking uses the first selected cost item. Its Tag is the screen ID used as the
            ' LoadInvoices key for Rows.Find, and with nothing selected this index access throws,
            ' so the Catch block shows the error.
            intLoadInvoiceScreenID = Me.tflvwCosts.SelectedItems(0).Tag

            Dim intLoadInvoiceID As Integer
            intLoadInvoiceID = Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID).Item("LoadInvoiceID")
            ' A LoadInvoiceID of 0 means the invoice row has not been saved to the server yet.
            If intLoadInvoiceID = 0 Then Throw New Exception("Please save your changes before tracking.")

            frm = New frmTrackLoad
            frm.LoadID = Me.mobjLoad.LoadID
            frm.TrackLoadInvoice(intLoadInvoiceID)
            frm.ReturnForm = Me
            frm.ShowDialog()
        Catch exGeneral As Exception
            basErrorHandler.ShowErrorMsg(exGeneral, False)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            If frm IsNot Nothing Then frm.Dispose()
            frm = Nothing
        End Try
    End Sub

    Private Sub lnkSalesReps_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSalesReps.LinkClicked
        Dim intLoadInvoiceScreenID As Integer
        Dim drwInvoice As DataRow
        Try
            'Get dataset from load invoice, and open load invoice splits

            If Me.tflvwCharges.SelectedItems.Count = 1 Then

                intLoadInvoiceScreenID = Convert.ToInt32(Me.tflvwCharges.SelectedItems(0).Tag)


                'Find data row in data set.

                drwInvoice = Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

                ' A screen ID with no matching LoadInvoices row stops here with an error instead
                ' of opening the editor.
                If drwInvoice Is Nothing Then Throw New Exception("Could not find invoice in underlying dataset.")
            Else
                Exit Sub
            End If

            'Open invoice splits form.

            Dim frm As New frmLoadInvoiceSalesReps
            With frm
                .ReturnForm = Me
                .IsReadOnly = Me.IsReadOnly
                ' The dialog gets the whole load dataset plus the chosen invoice row, and Modify
                ' is called only when the dialog returns OK.
                .SetLoadDataSet(Me.mobjLoad.LoadDataSet, drwInvoice)
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Modify()
                End If
            End With

        Catch exGeneral As Exception
            basErrorHandler.ShowErrorMsg(exGeneral, False)
        End Try
    End Sub
End Class
