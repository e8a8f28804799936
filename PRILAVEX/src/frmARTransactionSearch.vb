' Provides a window for searching accounts-receivable transactions by transaction ID, bill-to
' contact, check/reference number range and receipt date range, showing the matches in a list
' view. Search sends the filters to the remote IInvoices service and binds the first returned
' table to the list. The bill-to contact is set in two ways: a contact search dialog writes back
' through the ContactID property, or a typed code is looked up when the code box loses focus. When
' a ReturnForm is set, OK and Cancel appear, and choosing a row copies its ID into that form's
' ARTransactionID. Without one, activating a row opens the transaction in its own MDI child.
' mstrContactType must be "BillTo" before ContactID is assigned, or the setter fills nothing.
Option Compare Text

Public Class frmARTransactionSearch
    Inherits frmTFBase
    ''' <summary>
    ''' Makes the first-activation focus logic in OnActivated run only once.
    ''' </summary>
    Dim mbActivated As Boolean
    ''' <summary>
    ''' Names which contact fields a ContactID assignment fills. Only "BillTo" is handled, and
    ''' Option Compare Text makes that match case-insensitive.
    ''' </summary>
    Dim mstrContactType As String
    ''' <summary>
    ''' Bill-to contact ID passed unchanged to FindARTransactions. It is 0 when no contact is chosen
    ''' or the typed code was invalid.
    ''' </summary>
    Dim mintBillToContactID As Integer
    ''' <summary>
    ''' Set on TextChanged and cleared on Enter and at the end of Leave, so Leave looks up only a
    ''' code typed during the current visit to the box.
    ''' </summary>
    Dim mbBillToCodeModified As Boolean
    
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it sets up the list columns and date pickers.
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Used by the contact search dialog (this form is its ReturnForm) and by the code box's Leave
    ''' handler. Finally always marks the form Modified and refreshes the UI, even when the lookup
    ''' fails.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim dtbContact As DataTable = Nothing

            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                If Value <> 0 Then
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If dtbContact.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Treating a missing contact as 0 sends the code below down the clearing
                        ' branch instead of reading row 0 of an empty table.
                        Value = 0
                    End If
                End If

                If mstrContactType = "BillTo" Then
                    mintBillToContactID = Value
                    If mintBillToContactID = 0 Then
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                    Else
                        txtBillToCode.Text = Nz(dtbContact.Rows(0).Item("ContactCode"))
                        txtBillToName.Text = Nz(dtbContact.Rows(0).Item("ContactName"))
                    End If
                End If

            Catch enumEx As System.Exception
                ShowErrorMsg(enumEx, False)
            Finally
                If Not dtbContact Is Nothing Then dtbContact.Dispose()
                ' Set whether or not the lookup succeeded.
                Modified = True
                UpdateUI()
                Windows.Forms.Cursor.Current = Cursors.Default
            End Try

        End Set
    End Property

    Private Sub InitializeForm()
        Try
            MyBase.TFInitializeForm()

            ' Clearing Modified in Finally keeps these default values from leaving the form marked
            ' as changed.
            Populating = True
            mbActivated = False
            SetupColumnHeaders()


            ' The default range covers the last seven days: opened on the 10th, it searches the
            ' 3rd through the 10th.
            datReceiptDateFrom.Value = Today.AddDays(-7)
            datReceiptDateTo.Value = Today
        Catch enumEx As Exception
            ' Rethrows to the constructor, so a setup failure stops the form from being created.
            Throw enumEx
        Finally
            Populating = False
            Modified = False
        End Try
    End Sub
    ''' <summary>
    ''' Column keys must match column names in the search result table. Search calls this before
    ''' every bind to reset the list.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwResults

            .TFClear()
            .TFAddColumn("ARTransactionID", "ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("ReceiptNumber", "Check/Ref #", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("ReceiptDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("BillToContactName", "Paid By", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("ReceiptAmount", "Pymt Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Center, "TFDate")

        End With
    End Sub
    Public Overrides Sub UpdateUI()
        ' OK and Cancel are shown only in picker mode, meaning some other form waits for a chosen
        ' transaction.
        lnkOk.Visible = ReturnForm IsNot Nothing
        lnkCancel.Visible = ReturnForm IsNot Nothing
        MyBase.UpdateUI()

    End Sub
    Public Overrides Property ReturnForm() As Object
        Get
            Return MyBase.ReturnForm
        End Get
        Set(ByVal value As Object)
            ' Relayout is needed because the results frame leaves room for the button row only
            ' when a ReturnForm exists.
            MyBase.ReturnForm = value
            OnResize(New EventArgs)
            UpdateUI()
        End Set
    End Property
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)


            ' Below the minimum size the controls keep their last positions instead of shrinking
            ' further.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraSearch.Width = ClientSize.Width - fraSearch.Left * 2
                fraResults.Width = fraSearch.Width
                lnkSearch.Left = fraSearch.Width - 8 - lnkSearch.Width
                tflvwResults.Width = fraResults.Width - tflvwResults.Left * 2
                lnkCancel.Left = fraResults.Width - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width
            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                If ReturnForm Is Nothing Then
                    ' Example: ClientSize.Height 400 and fraResults.Top 100 give 295 here. With
                    ' buttons and lnkOk.Height 15, the line below gives 400-5-15-5-100 = 275.
                    fraResults.Height = ClientSize.Height - 5 - fraResults.Top

                Else
                    fraResults.Height = ClientSize.Height - 5 - lnkOk.Height - 5 - fraResults.Top
                End If
                ' Places the buttons 5 pixels under the frame and Cancel on the same row as OK.
                lnkOk.Top = fraResults.Top + fraResults.Height + 5
                lnkCancel.Top = lnkOk.Top
                tflvwResults.Height = fraResults.Height - tflvwResults.Top - 8

            End If
        Catch
        End Try
    End Sub
    Public Sub Search()
        Dim dtbTXNs As DataSet
        Dim intMaxResults As Integer
        Dim intMaxResultsSetting As Integer
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor


            intMaxResultsSetting = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)
            ' Filters not offered on this form go as empty strings and zeros. The date pickers'
            ' IntValue supplies integer-form dates.
            dtbTXNs = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).FindARTransactions(pRequestSettings, _
                                                                                pobjUser.CompanyID, _
                                                                                pobjUser.SubscriberID, _
                                                                                CInt(tfdecARTransactionID.Value), mintBillToContactID, "", "", _
                                                                                txtReceiptNumberFrom.Text, txtReceiptNumberTo.Text, 0, _
                                                                                CInt(datReceiptDateFrom.IntValue), CInt(datReceiptDateTo.IntValue), 0D, 0, intMaxResultsSetting)
            ' The MaxResults table is optional. Any failure reading it leaves 0, which leaves the
            ' cap out of the title.
            intMaxResults = 0
            Try
                intMaxResults = Nz(dtbTXNs.Tables("MaxResults").Rows(0).Item("MaxResults"), 0)
            Catch ex As Exception
            End Try


            With tflvwResults
                SetupColumnHeaders()
                ' The code later treats each item's Tag as the ARTransactionID, in ItemActivate
                ' and OK.
                .SetDataTable(dtbTXNs.Tables(0), New String() {"ARTransactionID"})

                If .Items.Count > 0 Then
                    ' Selecting and focusing the first row lets Enter or a double-click act on it
                    ' right away.
                    .Items(0).Selected = True
                    .Focus()
                    ' Example titles: 3 rows with a cap of 50 give "(3 transactions found, 50
                    ' max)", and 1 row with no cap gives "(1 transaction found)".
                    Me.Text = "Search A/R Transactions (" & dtbTXNs.Tables(0).Rows.Count & IIf(dtbTXNs.Tables(0).Rows.Count = 1, " transaction", " transactions") & " found"
                    If intMaxResults = 0 Then
                        Me.Text = Me.Text & ")"
                    Else
                        Me.Text = Me.Text & ", " & intMaxResults & " max)"
                    End If
                Else
                    Me.Text = "Search A/R Transactions (0 transactions found)"
                End If
            End With

        Catch enumEx As Exception
            ShowErrorMsg(enumEx, False)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Only lnkGetBillToCode is handled. Any other sender exits, and Finally still disposes the
    ''' dialog. mstrContactType is set before ShowDialog so the dialog's write to ContactID fills
    ''' the bill-to fields.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        Dim frmContactSearch As frmContactSearch = Nothing
        Try
            frmContactSearch = New frmContactSearch
            frmContactSearch.ReturnForm = Me
            If sender.name = "lnkGetBillToCode" Then
                frmContactSearch.ContactType = ""
                mstrContactType = "BillTo"
            Else
                Exit Sub
            End If
            frmContactSearch.ShowDialog(pfrmMDIMain)
        Catch enumEx As Exception
            ShowErrorMsg(enumEx, False)
        Finally
            If Not frmContactSearch Is Nothing Then frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged
        If sender Is txtBillToCode Then
            mbBillToCodeModified = True
        End If

    End Sub
    ''' <summary>
    ''' Entering the box resets the flag, so merely tabbing through it triggers no lookup on Leave.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter
        If sender Is txtBillToCode Then
            mbBillToCodeModified = False
        End If
    End Sub
    ''' <summary>
    ''' Resolves a typed code to a contact when focus leaves the box, so mintBillToContactID stays
    ''' in step with the text.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave
        Dim dtbContact As DataTable = Nothing
        Dim blnCodeModified As Boolean
        Dim ctlCode As Windows.Forms.TextBox
        Dim ctlName As Windows.Forms.TextBox
        Try
            If sender Is txtBillToCode Then
                blnCodeModified = mbBillToCodeModified
                ctlCode = txtBillToCode
                ctlName = txtBillToName
            Else : Exit Sub
            End If

            If blnCodeModified Then
                ' A blank code clears the contact through the setter, which also empties the name
                ' box.
                If Trim(ctlCode.Text) = "" Then
                    If sender Is txtBillToCode Then
                        mstrContactType = "BillTo"
                        ContactID = 0
                    Else : Exit Sub
                    End If

                Else
                    ' This lookup by code passes SearchContextSubscriberID, while the ContactID
                    ' setter looks up by ID with SubscriberID.
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, ctlCode.Text).Tables(0)
                    If dtbContact.Rows.Count = 0 Then
                        ' For an unknown code the ID and both boxes are cleared and focus returns
                        ' to the code box.
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        If sender Is txtBillToCode Then
                            mintBillToContactID = 0
                        End If

                        ctlCode.Text = ""
                        ctlName.Text = ""
                        ctlCode.Focus()
                    Else
                        If sender Is txtBillToCode Then
                            mstrContactType = "BillTo"
                        End If

                        ' The found ID goes through the setter, which fetches the contact again
                        ' and shows its stored code and name.
                        ContactID = dtbContact.Rows(0).Item("ContactID")
                    End If
                End If
            End If
        Catch enumEx As Exception
            ShowErrorMsg(enumEx, False)
        Finally
            mbBillToCodeModified = False
            ctlCode = Nothing
            ctlName = Nothing
            If Not dtbContact Is Nothing Then dtbContact.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' In browse mode this opens the transaction as an MDI child. In picker mode it acts like
    ''' clicking OK.
    ''' </summary>
    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        Dim frmARTransaction As frmARTransaction = Nothing
        Dim bCreatedForm As Boolean = False

        Try
            bCreatedForm = False

            If ReturnForm Is Nothing Then
                Dim lvwItem As DataRow = tflvwResults.GetItem(tflvwResults.SelectedItems(0).Tag)
                frmARTransaction = New frmARTransaction
                frmARTransaction.MdiParent = pfrmMDIMain
                frmARTransaction.ARTransactionID = tflvwResults.SelectedItems(0).Tag
                frmARTransaction.Show()
            Else
                lnkOk_LinkClicked(lnkOk, New LinkLabelLinkClickedEventArgs(lnkOk.Links(0)))
            End If
        Catch enumEx As Exception
            ' The detail form is disposed only when something threw, so a form that was shown
            ' successfully stays open.
            bCreatedForm = True
            ShowErrorMsg(enumEx, False)
        Finally
            If bCreatedForm Then
                If Not frmARTransaction Is Nothing Then frmARTransaction.Dispose()
            End If
        End Try
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' Does nothing unless exactly one row is selected.
            If tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

            ' Late-bound: ReturnForm must expose a settable ARTransactionID, or ShowErrorMsg
            ' reports the failure.
            CObj(ReturnForm).ARTransactionID = CInt(tflvwResults.SelectedItems(0).Tag)

            ' Setting DialogResult closes the form when it was shown modally.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch enumEx As Exception
            ShowErrorMsg(enumEx, False)

        End Try

    End Sub
    Private Sub lnkSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearch.LinkClicked
        Search()
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clears Modified before the base handler runs, so any closing logic there sees the form
        ' as unchanged.
        Modified = False
        MyBase.OnClosing(e)
    End Sub
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Enter searches from any control except the results list, where it is left to the list
        ' itself. Moving focus to lnkSearch first raises the code box's Leave, so a typed bill-to
        ' code is resolved before Search reads mintBillToContactID.
        If e.KeyChar = Chr(Keys.Enter) Then
            If Me.ActiveControl IsNot tflvwResults Then
                lnkSearch.Focus()
                e.Handled = True
                Search()
            End If
        End If
    End Sub
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        MyBase.OnActivated(e)
        ' On the first activation, focus goes to the results if any exist, otherwise to the
        ' transaction ID box.
        If Not mbActivated Then
            If tflvwResults.Items.Count > 0 Then
                tflvwResults.Focus()
            Else
                tfdecARTransactionID.Focus()
            End If
            mbActivated = True
        End If
    End Sub
End Class
