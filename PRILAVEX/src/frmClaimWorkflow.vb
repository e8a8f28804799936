' Shows and edits the workflow history of one claim (dates, methods, people, notes and amounts for
' each stage) held in a single DataRow. The caller must call SetDataReferences after construction;
' it stores the rows, opens the tab that matches the claim's status, fills the controls from the
' workflow row and then runs UpdateUI once. Clicking OK copies every control back into that same
' row and returns DialogResult.OK. Option Compare Text makes the status match and the combo
' lookups case-insensitive.
Option Compare Text

Public Class frmClaimWorkflow
    Inherits PRILAVEX.frmTFBase

    Private mobjDSClaim As DataSet
    Private mobjDRClaim As DataRow
    ''' <summary>
    ''' The workflow row is edited in place. Because a DataRow is a reference type, values written
    ''' by lnkOK are visible to the caller through its own reference without any copy.
    ''' </summary>
    Private mobjDRClaimWorkflow As DataRow

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

#End Region

#Region " Form-Level Routines "
    Public Overrides Sub UpdateUI()
        Try

            ' Populating is true while SetDataReferences loads the controls. Returning early keeps
            ' the base UI update from running against half-filled controls, and SetDataReferences
            ' calls UpdateUI itself once loading ends.
            If Populating = True Then
                Exit Sub
            End If

            ' --- call base function
            MyBase.UpdateUI()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub SetDataReferences(ByRef objDSClaim As DataSet, _
            ByRef objDRClaim As DataRow, ByRef objDRClaimWorkflow As DataRow)
        Dim L_booNoRefresh As Boolean

        Try
            Populating = True
            L_booNoRefresh = False

            ' --- save data references for later use, used when saving
            mobjDSClaim = objDSClaim
            mobjDRClaim = objDRClaim
            mobjDRClaimWorkflow = objDRClaimWorkflow

            ' With Option Compare Text, a stored "paid" still selects pagPaid. A status outside
            ' these seven, including an empty one, leaves the tab selection unchanged.
            Select Case Nz(mobjDRClaim!ClaimStatusDescription)
                Case "Initiated"
                    Me.tabMain.SelectedTab = pagInitiated
                Case "Filed"
                    Me.tabMain.SelectedTab = pagFiled
                Case "Confirmed"
                    Me.tabMain.SelectedTab = pagConfirmed
                Case "Approved"
                    Me.tabMain.SelectedTab = pagApproved
                Case "Denied"
                    Me.tabMain.SelectedTab = pagDenied
                Case "Paid"
                    Me.tabMain.SelectedTab = pagPaid
                Case "Mailed"
                    Me.tabMain.SelectedTab = pagMailed
            End Select

            RefreshScreenFromDataRow()

        Catch ex As Exception
            ' On failure the exception goes back to the caller and the closing UpdateUI is
            ' skipped, but Finally still clears Populating so later UpdateUI calls are not
            ' blocked.
            L_booNoRefresh = True
            Throw ex
        Finally
            Populating = False
            If Not L_booNoRefresh Then
                UpdateUI()
            End If
        End Try

    End Sub

    Private Sub InitializeForm()

        ' --- call template function
        TFInitializeForm()


        ' --- do other form intialization here

        With Me.cboConfirmedMethod
            ' The blank first entry gives an empty stored method a match at index 0, and selecting
            ' it saves an empty string back through .Text.
            .Items.Add("")
            .Items.Add("Mail")
            .Items.Add("Phone")
            .Items.Add("Fax")
            .Items.Add("Email")
            .Items.Add("Other")
        End With


        With Me.cboPaidMethod
            .Items.Add("")
            .Items.Add("Check")
            .Items.Add("Credit")
            .Items.Add("EFT")
            .Items.Add("Other")
        End With

    End Sub

    Private Sub RefreshScreenFromDataRow()
        Dim L_intCnt As Integer
        Dim L_strType As String

        Try
            With Me.mobjDRClaimWorkflow
                ' The default of 0 means a null date loads as IntValue 0. The OK handler then
                ' writes 0 back, so a null date is saved as 0.
                Me.datInitiatedDate.IntValue = basMain.Nz(.Item("InitiatedDateInt"), 0)
                Me.datFiledDate.IntValue = basMain.Nz(.Item("FiledDateInt"), 0)

                L_strType = basMain.Nz(.Item("ConfirmedMethod"))
                ' This is a linear search, and the comparison ignores case. For example, a stored
                ' "phone" selects index 2 ("Phone"). If nothing matches, SelectedIndex keeps its
                ' current value, which is the control's initial index on a freshly built form.
                For L_intCnt = 0 To cboConfirmedMethod.Items.Count - 1
                    If cboConfirmedMethod.Items(L_intCnt) = L_strType Then
                        cboConfirmedMethod.SelectedIndex = L_intCnt
                        Exit For
                    End If
                Next L_intCnt

                Me.txtConfirmedBy.Text = basMain.Nz(.Item("ConfirmedBy"))
                Me.datConfirmedDate.IntValue = basMain.Nz(.Item("ConfirmedDateInt"), 0)

                Me.datApprovedDate.IntValue = basMain.Nz(.Item("ApprovedDateInt"), 0)
                Me.txtApprovedBy.Text = basMain.Nz(.Item("ApprovedBy"))
                Me.txtApprovedNotes.Text = basMain.Nz(.Item("ApprovedNotes"))
                Me.tfdecApprovedAmount.Value = basMain.Nz(.Item("ApprovedAmount"), 0)

                Me.datDeniedDate.IntValue = basMain.Nz(.Item("DeniedDateInt"), 0)
                Me.txtDeniedBy.Text = basMain.Nz(.Item("DeniedBy"))
                Me.txtDeniedNotes.Text = basMain.Nz(.Item("DeniedNotes"))

                L_strType = basMain.Nz(.Item("PaidMethod"))
                For L_intCnt = 0 To cboPaidMethod.Items.Count - 1
                    If cboPaidMethod.Items(L_intCnt) = L_strType Then
                        cboPaidMethod.SelectedIndex = L_intCnt
                        Exit For
                    End If
                Next L_intCnt

                Me.txtPaidReferenceNumber.Text = basMain.Nz(.Item("PaidReferenceNumber"))
                Me.datPaidReferenceDate.IntValue = basMain.Nz(.Item("PaidReferenceDateInt"), 0)
                Me.tfdecPaidAmount.Value = basMain.Nz(.Item("PaidAmount"), 0)
                Me.txtPaidNotes.Text = basMain.Nz(.Item("PaidNotes"))

                Me.datMailedDate.IntValue = basMain.Nz(.Item("MailedDateInt"), 0)
                Me.txtMailedNotes.Text = basMain.Nz(.Item("MailedNotes"))
            End With

        Catch ex As Exception
            ' Load errors are shown here instead of being rethrown, so SetDataReferences still
            ' finishes normally and calls UpdateUI, even though some controls may not have been
            ' filled.
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try


    End Sub
#End Region

#Region " Control Events "

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Cancel writes nothing, so the workflow row keeps the values it had before the dialog
        ' opened.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOK_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOK.LinkClicked
        Dim R_DRWorkflow As DataRow

        ' Every column is overwritten on each OK, including columns on tabs the user never opened.
        ' Each one receives whatever the control currently shows.
        R_DRWorkflow = Me.mobjDRClaimWorkflow

        ' --- put screen values into data row

        R_DRWorkflow("InitiatedDateInt") = Me.datInitiatedDate.IntValue
        R_DRWorkflow("FiledDateInt") = Me.datFiledDate.IntValue
        R_DRWorkflow("ConfirmedMethod") = Me.cboConfirmedMethod.Text
        R_DRWorkflow("ConfirmedBy") = Me.txtConfirmedBy.Text
        R_DRWorkflow("ConfirmedDateInt") = Me.datConfirmedDate.IntValue
        R_DRWorkflow("ApprovedDateInt") = Me.datApprovedDate.IntValue
        R_DRWorkflow("ApprovedBy") = Me.txtApprovedBy.Text
        R_DRWorkflow("ApprovedNotes") = Me.txtApprovedNotes.Text
        R_DRWorkflow("ApprovedAmount") = Me.tfdecApprovedAmount.Value
        R_DRWorkflow("DeniedDateInt") = Me.datDeniedDate.IntValue
        R_DRWorkflow("DeniedBy") = Me.txtDeniedBy.Text
        R_DRWorkflow("DeniedNotes") = Me.txtDeniedNotes.Text
        R_DRWorkflow("PaidMethod") = Me.cboPaidMethod.Text
        R_DRWorkflow("PaidReferenceNumber") = Me.txtPaidReferenceNumber.Text
        R_DRWorkflow("PaidReferenceDateInt") = Me.datPaidReferenceDate.IntValue
        R_DRWorkflow("PaidAmount") = Me.tfdecPaidAmount.Value
        R_DRWorkflow("PaidNotes") = Me.txtPaidNotes.Text
        R_DRWorkflow("MailedDateInt") = Me.datMailedDate.IntValue
        R_DRWorkflow("MailedNotes") = Me.txtMailedNotes.Text

        ' Clearing Modified marks the screen values as already committed to the row before the
        ' dialog returns OK.
        Me.Modified = False

        ' Setting DialogResult on a form shown with ShowDialog closes it and hands OK back to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

End Class
