' Lets the user view and change one load's workflow status and notes. Assigning LoadID fetches the
' load and the status list through remoting objects. It fills the current-status label, the notes
' box and the status combo, and stores the ID only once the load is found. The OK link sends the
' combo's selected ID and the notes for that stored ID, so LoadID must be set before OK is used.
Option Strict Off
Option Explicit On

Imports BridaLin

Public Class frmWorkflowStatusChange
    Inherits frmTFBase
    ''' <summary>
    ''' Assigned only after the row check, so it keeps its previous value, initially zero, when the
    ''' lookup throws or returns no row.
    ''' </summary>
    Private mintLoadID As Integer

    Private Sub InitializeForm()
        Try
            MyBase.TFInitializeForm()

        Catch oExcep As Exception
            ShowErrorMsg(oExcep, False)
        End Try
    End Sub

    'LoadID Property
    Public Property LoadID() As Integer
        Get
            LoadID = mintLoadID
        End Get
        Set(ByVal Value As Integer)

            Dim lobjDataSet As DataSet
            Dim lobjDataRow As DataRow
            Dim lintWorkflowStatusID As Integer
            Dim lComboItem As basStringUtils.ComboItem

            Try
                'Get the Load
                Dim lobjLoads As ILoads = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
                ' The load is read under SearchContextSubscriberID, while the status list and the
                ' update below use SubscriberID.
                lobjDataSet = lobjLoads.GetLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Value, False, False, pobjUser.UserName)

                If lobjDataSet.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Load ID " & Value.ToString & " not found.")
                End If

                mintLoadID = Value

                ' Nz turns a null status into 0, which the form treats as no status; for example,
                ' DBNull shows "[No Workflow Status]" and selects the placeholder item below.
                lintWorkflowStatusID = Nz(lobjDataSet.Tables(0).Rows(0)("WorkflowStatusID"), 0)

                If lintWorkflowStatusID = 0 Then
                    lblCurrentWorkflowStatus.Text = "[No Workflow Status]"
                Else
                    lblCurrentWorkflowStatus.Text = lobjDataSet.Tables(0).Rows(0)("WorkflowStatusDescription").ToString
                End If

                txtWorkflowStatusNotes.Text = lobjDataSet.Tables(0).Rows(0)("WorkflowStatusNotes").ToString

                'Fill the statuses combo
                Dim lobjLookups As ILookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
                lobjDataSet = lobjLookups.GetWorkflowStatuses(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)

                With cboWorkflowStatus
                    .Items.Clear()

                    ' The placeholder carries ID 0, so choosing it sends 0 as the status ID when
                    ' OK is clicked.
                    lComboItem = New basStringUtils.ComboItem("[No Workflow Status]", 0)
                    .Items.Add(lComboItem)
                    If lintWorkflowStatusID = 0 Then .SelectedItem = lComboItem

                    For Each lobjDataRow In lobjDataSet.Tables(0).Rows
                        lComboItem = New basStringUtils.ComboItem(lobjDataRow("WorkflowStatusDescription").ToString, System.Convert.ToInt32(lobjDataRow("WorkflowStatusID")))
                        .Items.Add(lComboItem)
                        ' Selection is matched by ID, so if the load's current status is missing
                        ' from the returned list, no item in the combo is selected.
                        If lintWorkflowStatusID = System.Convert.ToInt32(lobjDataRow("WorkflowStatusID")) Then .SelectedItem = lComboItem
                    Next
                End With

            Catch oExcep As Exception
                ShowErrorMsg(oExcep, False)

            Finally
                ' Disposes whichever DataSet the variable last held.
                If Not lobjDataSet Is Nothing Then lobjDataSet.Dispose()
                lobjDataRow = Nothing

                'UI must be set last as field set events will cause Modified to be set to True
                UpdateUI()

            End Try

        End Set
    End Property
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            Dim lobjLoads As ILoads = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
            Dim lComboItem As basStringUtils.ComboItem = cboWorkflowStatus.SelectedItem

            ' A False return is turned into an exception, so it is reported through ShowErrorMsg
            ' and DialogResult is left unset, which keeps the dialog open.
            If Not lobjLoads.UpdateLoadWorkflowStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID, lComboItem.ID, txtWorkflowStatusNotes.Text, pobjUser.UserName) Then
                Throw New Exception("Status update failed.")

            End If

            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch oExcep As Exception
            ShowErrorMsg(oExcep, False)
        End Try
    End Sub

End Class
