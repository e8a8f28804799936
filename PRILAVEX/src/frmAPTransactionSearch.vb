' Collects search criteria, asks the remote invoice service's FindAPTransactions for matching
' payments, and fills the results list; activating a row opens that transaction as a child of the
' main MDI window. InitializeForm builds the columns and sets a default date range once at
' construction. Search is started from the search link and rebuilds the columns before each fill.
' The contact lookup must succeed before the transaction query runs, and its ContactID is passed
' to the query.
Option Compare Text

''' <summary>
''' Payables twin of frmARTransactionSearch: searches the A/P transactions (payments) and opens the
''' one activated in frmAPTransaction.
''' </summary>
Public Class frmAPTransactionSearch
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' InitializeForm has to follow InitializeComponent, since it sets controls that the
        ' designer code creates.
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Try
            MyBase.TFInitializeForm()

            ' Populating stays on while the defaults are written, and the Finally clears it and
            ' resets Modified even if a step throws, so the defaults never count as user edits.
            Populating = True
            SetupColumnHeaders()

            ' The default range is the last seven days through today: on the 10th it runs from the
            ' 3rd to the 10th.
            datPaymentDateFrom.Value = Today.AddDays(-7)
            datPaymentDateTo.Value = Today
        Finally
            Populating = False
            Modified = False
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwResults
            ' TFClear runs first because Search calls this again before every fill.
            .TFClear()
            .TFAddColumn("APTransactionID", "ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("PaymentNumber", "Check/Ref #", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("PaymentDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("AgentContactName", "Paid To", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("PaymentAmount", "Pymt Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Center, "TFDate")
        End With
    End Sub

    Public Sub Search()
        Dim dtbTXNs As DataSet = Nothing
        Dim dtbContact As DataTable = Nothing
        ' This stays 0 when no contact code is entered, and that 0 is what the query receives.
        Dim intAgentContactID As Integer

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' A carrier code is looked up the way the A/R search looks up its bill-to code.
            If Trim(txtAgentCode.Text) <> "" Then
                dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtAgentCode.Text)).Tables(0)
                ' An unknown code stops before the transaction query and returns focus to the box.
                ' Exit Sub still runs the Finally, so the table is disposed and the cursor
                ' restored.
                If dtbContact.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    txtAgentCode.Focus()
                    Exit Sub
                End If
                ' Only the first matching row's ContactID is used.
                intAgentContactID = dtbContact.Rows(0).Item("ContactID")
            End If

            ' Subscriber 0 searches the entire company.
            dtbTXNs = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).FindAPTransactions(pRequestSettings, _
                                                                                pobjUser.CompanyID, _
                                                                                IIf(optSearchInCompany.Checked, 0, pobjUser.SubscriberID), _
                                                                                CInt(tfdecAPTransactionID.Value), intAgentContactID, "", "", _
                                                                                txtPaymentNumberFrom.Text, txtPaymentNumberTo.Text, 0, _
                                                                                CInt(datPaymentDateFrom.IntValue), CInt(datPaymentDateTo.IntValue), 0D, 0, 0, 0, _
                                                                                BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour))

            ' Rows are keyed by APTransactionID; ItemActivate reads that ID back from the item Tag.
            SetupColumnHeaders()
            tflvwResults.SetDataTable(dtbTXNs.Tables(0), "APTransactionID")
            ' The title reports how many items were loaded, for example "(12 found)".
            Me.Text = "Search A/P Transactions (" & tflvwResults.Items.Count & " found)"

        Catch enumEx As Exception
            ' An error raised before the list is rebuilt leaves the previous results on screen.
            ShowErrorMsg(enumEx, False)
        Finally
            If dtbContact IsNot Nothing Then dtbContact.Dispose()
            If dtbTXNs IsNot Nothing Then dtbTXNs.Dispose()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        Dim frmAPTransaction As frmAPTransaction = Nothing

        Try
            frmAPTransaction = New frmAPTransaction
            frmAPTransaction.MdiParent = pfrmMDIMain
            frmAPTransaction.APTransactionID = CInt(tflvwResults.SelectedItems(0).Tag)
            frmAPTransaction.Show()
        Catch enumEx As Exception
            ShowErrorMsg(enumEx, False)
            ' A window that failed to load is not left behind.
            If frmAPTransaction IsNot Nothing Then frmAPTransaction.Dispose()
        End Try
    End Sub

    Private Sub lnkSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearch.LinkClicked
        ' Within this form, only this link starts a search; opening the form does not.
        Search()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Search criteria are never saved, so closing asks nothing.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

End Class
