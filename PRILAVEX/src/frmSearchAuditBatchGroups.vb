Option Compare Text
Imports BridaLin
Public Class frmSearchAuditBatchGroups
    Inherits PRILAVEX.frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call InitializeForm()
    End Sub

    Private mintBillToContactID As Integer
    Private mstrContactType As String
    Private mbBillToCodeModified As Boolean
    Private mbActivated As Boolean

    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            ' Only "BillTo" is accepted. mstrContactType is set only when the Bill To link is
            ' clicked, so setting this before then throws.
            If mstrContactType = "BillTo" Then
                ' Modify is called before the lookup so the UpdateUI below makes Search the accept
                ' button again.
                Modify()
                BillToContactID = Value
            Else
                Throw New System.Exception("Invalid contact type specified.")
            End If

            UpdateUI()
        End Set
    End Property

    Public Property BillToContactID() As Integer
        Get
            Return mintBillToContactID
        End Get
        Set(ByVal Value As Integer)

            Dim objPreviousPopulatingValue As Boolean
            Dim dt As DataTable = Nothing

            Try

                dt = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                'turn on the Populating property so that the data in the form 
                ' is not marked as Modified.
                objPreviousPopulatingValue = Me.Populating
                ' Populating keeps the Text assignments below from raising the modified flag in
                ' txtBillToCode_TextChanged. If GetContact throws, the saved value is still False,
                ' so Finally sets Populating to False.
                Me.Populating = True

                ' An ID with no matching contact is stored as 0 and both boxes are cleared, the
                ' same as setting 0.
                If dt.Rows.Count = 0 Then
                    mintBillToContactID = 0
                Else
                    mintBillToContactID = Value
                End If

                If mintBillToContactID = 0 Then
                    Me.txtBillToCode.Text = ""
                    Me.txtBillToName.Text = ""
                Else
                    'populate the contact info
                    Me.txtBillToCode.Text = CStr(dt.Rows(0)("ContactCode"))
                    Me.txtBillToName.Text = Nz(dt.Rows(0)("ContactName"))
                End If

            Catch ex As System.Exception
                ShowErrorMsg(ex, False)
            Finally
                'Turn the Populating off and restore the previous setting
                Me.Populating = objPreviousPopulatingValue

                If Not dt Is Nothing Then dt.Dispose()
            End Try

        End Set
    End Property

    Private Sub InitializeForm()
        'Call the base class Initialize to setup form variables that are required.
        MyBase.TFInitializeForm()

        Me.datCreatedDateFrom.Value = Nothing
        Me.datCreatedDateTo.Value = Nothing

        mbActivated = False

        Call SetupColumnHeaders()

    End Sub

    Private Sub SetupColumnHeaders()

        With Me.tflvwResults
            .TFClear()
            .TFAddColumn("AuditBatchGroupID", "Batch Grp ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("BatchGroupTotal", "Collect Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("TotalPayAmount", "Pay Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("NumberOfAuditBatches", "Batches", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("NumberOfAudits", "Audits", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedDate", "Created", 130, HorizontalAlignment.Center, "TFDateTime")
            .TFAddColumn("InvoicesCreatedDate", "Closed Out", 130, HorizontalAlignment.Center, "TFDateTime")
        End With

    End Sub

    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        ' DESCRIPTION:  click the bill to hyperlink, which launches the contact search form modally
        Dim frm As frmContactSearch = Nothing

        Try
            frm = New frmContactSearch

            ' set the new From Form to able to get the results
            If sender.name = "lnkGetBillToCode" Then
                mstrContactType = "BillTo"
                frm.ContactType = "BillTo"

                frm.ContactCode = Me.txtBillToCode.Text
            End If

            ' set the return form
            frm.ReturnForm = Me

            'load the search form modally
            frm.ShowDialog(pfrmMDIMain)

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            If Not frm Is Nothing Then frm.Dispose()
            UpdateUI()
        End Try

    End Sub
    Private Sub txtBillToCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged
        ' DESCRIPTION:  if the text box was modified, then set the bool modify variable to true
        ' PARAMETERS:   sender - the Text Box being set
        ' RETURNS:      N/A
        If Not Populating Then
            mbBillToCodeModified = True
        End If

    End Sub

    ''' <summary>
    ''' Enter, TextChanged and Leave work together: the flag is reset on entry, set only by user
    ''' typing, and checked on leave, so a lookup runs only after an edit.
    ''' </summary>
    Private Sub txtBillToCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter
        ' DESCRIPTION:  if the text box is entered, set the modify variable to false
        ' PARAMETERS:   sender - the Text Box being set
        '               e - arguments
        ' RETURNS:      N/A
        mbBillToCodeModified = False
    End Sub

    Private Sub txtBillToCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave
        ' DESCRIPTION:  if the text box was modified, look up the contact for the entered code
        ' PARAMETERS:   sender - the Text Box being set
        ' RETURNS:      N/A
        Dim dt As DataTable = Nothing

        Try
            ' if the text is changed, then assign the actual code ID
            If mbBillToCodeModified Then
                If Trim(Me.txtBillToCode.Text) = "" Then
                    ' Force the contact code to be reloaded next time it is needed.
                    BillToContactID = 0
                Else
                    dt = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Me.txtBillToCode.Text).Tables(0)

                    If dt.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        ' The field is set directly rather than the property, which would run a
                        ' second lookup.
                        mintBillToContactID = 0
                        ' This clear is not under Populating, so it sets the flag again. The
                        ' Finally below resets it.
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                        txtBillToCode.Focus()
                    Else
                        ' The property looks the contact up again by ID to fill in the code and
                        ' name.
                        Me.BillToContactID = CInt(dt.Rows(0)("ContactID"))
                    End If
                End If

            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Reset even after an error, so the next Leave does not repeat the lookup.
            mbBillToCodeModified = False
            If Not dt Is Nothing Then dt.Dispose()
        End Try

    End Sub


    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' DESCRIPTION:  adjust the results control on resize
        ' PARAMETERS:   e - not used

        ' First let the control do it
        Try
            MyBase.OnResize(e)
            If ResizeFormWidth >= MinimumSize.Width Then
                ' The margins are 8 pixels. At client width 482 the frame is 466 wide, the list
                ' 450, and Search sits at 417.
                fraMain.Width = ClientSize.Width - (fraMain.Left * 2)
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                lnkSearch.Left = fraMain.Width - 8 - lnkSearch.Width
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                ' At client height 230 the frame is 218 tall and the list 114.
                fraMain.Height = ClientSize.Height - (fraMain.Top) - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub lnkSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearch.LinkClicked

        Dim ds As DataSet = Nothing

        Try

            Dim intDateDiffInterval As DateInterval = DateInterval.Hour

            Dim LocalTime As Date = Now
            Dim intDateDiff As Integer
            Dim UtcTime As Date = LocalTime

            ' Hours to add to local time to reach UTC, sent so the server can line up the date
            ' filter. At UTC-5, 09:00 local is 14:00 UTC, giving 5.
            intDateDiff = DateDiff(intDateDiffInterval, LocalTime, UtcTime.ToUniversalTime)

            ' Get results
            ds = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits).GetAuditBatchGroups(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Convert.ToInt32(tfdecAuditBatchGroupID.Value), Convert.ToInt32(tfdecAuditBatchID.Value), mintBillToContactID, 0D, 0, 0, CInt(datCreatedDateFrom.IntValue), CInt(datCreatedDateTo.IntValue), chkNotClosedOutOnly.Checked, intDateDiff)

            With tflvwResults
                .SetDataTable(ds.Tables("AuditBatchGroups"), New String() {"AuditBatchGroupID"})

                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    ' Clearing Modified makes UpdateUI drop the accept button, so Enter in the
                    ' list activates a row instead of searching again.
                    Modified = False

                    'Put the focus in the list view
                    .Focus()
                End If
            End With

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
            UpdateUI()
        End Try

    End Sub

    Private Sub tflvwResults_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.Enter
        ' Enter must activate the selected row here, not rerun the search.
        Me.AcceptButton = Nothing
    End Sub

    Public Overrides Sub UpdateUI()
        ' DESCRIPTION:  set the default accept button and cancel button, and call to the base

        Me.AcceptButton = CType(IIf(Modified, Me.lnkSearch, Nothing), System.Windows.Forms.IButtonControl)
        MyBase.UpdateUI()

    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate

        Try

            ' MultiSelect is off, so there is at most one selected item. Its Tag is read as the
            ' group number.
            Dim intMenuID As Integer = CInt(Me.tflvwResults.SelectedItems(0).Tag)

            If Me.ReturnForm Is Nothing Then
                Dim frmNewForm As New frmAuditBatchGroup
                frmNewForm.AuditBatchGroupID = intMenuID
                frmNewForm.MdiParent = pfrmMDIMain
                frmNewForm.Show()
            Else
                ' Late-bound call: the return form must have an AuditBatchGroupID member. If it
                ' doesn't, the error is caught below. Setting DialogResult closes this form when
                ' it was shown modally.
                CObj(Me.ReturnForm).AuditBatchGroupID = intMenuID
                Modified = False
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If


        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        ' Focus is set only on the first activation, so moving back from other windows keeps the
        ' user's place.
        If Not mbActivated Then
            tfdecAuditBatchGroupID.Focus()
            mbActivated = True
        End If
    End Sub

End Class
