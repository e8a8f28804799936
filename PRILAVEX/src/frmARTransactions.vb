' Option Compare Text makes every = and Select Case string test in this form case-insensitive,
' such as the "Check" and "Credit Memo" checks and the Enter-key routing on control names. The
' form picks a bill-to contact and shows that contact's open AR receipts and open charge invoices,
' both fetched from the remote invoices service. It lets the user add, edit, delete, apply or
' credit-memo the selected receipt. Assigning BillToContactID is the central reload path: it looks
' up the contact, refills both lists, selects the first receipt and calls PickTransaction to fill
' the detail fields. The base Populating flag is raised during programmatic fills so change
' handlers ignore them, while Modified and AddNew switch the Add/Delete links into Save/Cancel.
' Most handlers finish with UpdateUI, which recomputes enabled states from those flags and the
' list selections.
Option Compare Text

Public Class frmARTransactions
    Inherits frmTFBase

    ''' <summary>
    ''' ID of the loaded bill-to contact, 0 when none is loaded. Both list queries filter on it, and
    ''' UpdateUI enables the Add link only when it is nonzero.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Code and name from the last successful contact load. The setter's Catch writes them back
    ''' into the text boxes, so a failed lookup leaves the previous contact displayed.
    ''' </summary>
    Private mstrBillToCode As String
    Private mstrBillToName As String
    ''' <summary>
    ''' Set by user typing in the bill-to code box and cleared on Enter and after Leave. It decides
    ''' whether leaving the box or pressing Enter triggers a contact lookup.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    ''' <summary>
    ''' Lets OnActivated move focus to the bill-to code box only on the first activation, not each
    ''' time the form regains focus.
    ''' </summary>
    Private mbActivated As Boolean

    ''' <summary>
    ''' InitializeForm must run after InitializeComponent because it fills the combos and lists that
    ''' the designer creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    'ContactID property is actually the ID of the BillTo contact
    Public Property ContactID() As Integer
        Get
            ' Reads go straight through to BillToContactID, so the stored ID is returned without
            ' any reload.
            Return BillToContactID
        End Get
        Set(ByVal Value As Integer)
            ' Assigning ContactID runs the whole BillToContactID setter, including the service
            ' lookup and the list refresh.
            BillToContactID = Value
        End Set
    End Property

    Public Property BillToContactID() As Integer
        Get
            ' The getter only returns the field. Only the setter talks to the service.
            BillToContactID = mintBillToContactID
        End Get
        Set(ByVal Value As Integer)

            Dim dsContacts As DataSet
            Dim objRow As DataRow
            Dim okPopulating As Boolean

            Try

                ' Keeps the caller's Populating value so that Finally restores it instead of
                ' forcing False. Populating stays True while the fields are filled so TextChanged
                ' and Modify ignore the changes.
                okPopulating = Populating
                Populating = True
                ' The whole form is cleared before the lookup. On failure the Catch puts back only
                ' the code and name boxes.
                ClearFields(Me)

                'If we just deleted the last contact, clear lists and return
                If Value = 0 Then
                    ' A value of 0 means no contact. The cached code and name are reset, and the
                    ' column headers are rebuilt, which clears both lists through TFClear. Exit
                    ' Property still runs Finally, so Populating is restored and UpdateUI disables
                    ' Add.
                    mintBillToContactID = 0
                    mstrBillToCode = ""
                    mstrBillToName = ""
                    txtBillToCode.Text = ""
                    txtBillToName.Text = ""
                    SetupColumnHeaders("tflvwInvoices")
                    SetupColumnHeaders("tflvwTransactions")
                    Exit Property
                End If

                Dim oContacts As BridaLin.IContacts

                ' The interface type is resolved from its assembly-qualified name, and the
                ' remoting helper returns an object that implements it.
                oContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' This lookup passes SubscriberID, while the list queries below pass
                ' SearchContextSubscriberID.
                dsContacts = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False)

                ' An empty result goes to the Catch, which shows the error and restores the old
                ' code and name; mintBillToContactID keeps its previous value.
                If dsContacts.Tables(0).Rows.Count = 0 Then Throw New Exception("Bill to contact not found.")

                objRow = dsContacts.Tables(0).Rows(0)

                ' The ID is stored only after a row is found, and before the list loads, because
                ' GetOpenARTransactions and GetOpenInvoices read mintBillToContactID.
                mintBillToContactID = Value
                mstrBillToCode = Nz(objRow("ContactCode"))
                mstrBillToName = Nz(objRow("ContactName"))
                txtBillToCode.Text = mstrBillToCode
                txtBillToName.Text = mstrBillToName

                '////////////////////////////////////////////////////////////////////
                'populate AR transactions list
                '////////////////////////////////////////////////////////////////////
                GetOpenARTransactions()

                '////////////////////////////////////////////////////////////////////
                'Get open invoices
                '////////////////////////////////////////////////////////////////////
                GetOpenInvoices()

                '////////////////////////////////////////////////////////////////////
                'Automatically select the first item in the Transactions list
                '////////////////////////////////////////////////////////////////////
                If tflvwTransactions.Items.Count > 0 Then
                    ' The explicit PickTransaction call loads the detail fields from the first
                    ' receipt row. If the list is empty, those fields stay as ClearFields left
                    ' them.
                    tflvwTransactions.Items(0).Selected = True
                    PickTransaction()
                End If

            Catch exc As Exception

                ShowErrorMsg(exc, False)

                ' Restores the previously loaded code and name after ClearFields blanked them.
                txtBillToCode.Text = mstrBillToCode
                txtBillToName.Text = mstrBillToName

            Finally

                ' dsContacts is still Nothing on the 0 path or when the service call threw before
                ' assignment.
                If Not dsContacts Is Nothing Then
                    dsContacts.Dispose()
                End If
                objRow = Nothing

                Populating = okPopulating
                UpdateUI()

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Runs once from the constructor. It fills the static combos and the bank account list, then
    ''' clears the edit flags so the initial fills do not count as user changes.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objTable As DataTable
        Dim objRow As DataRow

        Try

            'Call the parent's method to initialize the form.
            MyBase.TFInitializeForm()

            ' Only the receipt detail frame is cleared here. The bill-to boxes are empty until a
            ' contact is chosen.
            ClearFields(fraAvailableFunds)

            'allow selecting multiple invoices to pay
            tflvwInvoices.MultiSelect = True

            'set up column headers
            SetupColumnHeaders("tflvwTransactions")
            SetupColumnHeaders("tflvwInvoices")

            With cboReceiptType
                .Items.Add("Check")
                .Items.Add("Credit Card")
                .Items.Add("Credit Memo")
                .Items.Add("Wire Transfer")
                .Items.Add("ACH Payment")
                ' Index 0 is "Check", so UpdateUI starts with the receipt number labelled "Check
                ' #".
                .SelectedIndex = 0
            End With

            ' This is only a default. PickTransaction later overwrites the post date with the
            ' selected receipt's date.
            datPostDate.Value = Today

            With cboCMReasons
                ' The leading empty entry lets a memo have no reason.
                ' cboReceiptType_SelectedIndexChanged resets the text to this blank for non-memo
                ' types.
                .Items.Add("")
                .Items.Add("Overpayment")
                .Items.Add("Billed Wrong Customer")
                .Items.Add("Billed Wrong Rate")
                .Items.Add("Collected")
                .Items.Add("Write Off")
                .Items.Add("Legal Aging")
            End With

            Dim IGLCodes As BridaLin.IGLCodes = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin"))
            ' Bank accounts are fetched once at form start, with ID 0, empty filters and True,
            ' under the current user name.
            objTable = IGLCodes.GetBankAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "", "", "", "", True, pobjUser.UserName).Tables(0)

            cboBankAccount.Items.Clear()
            If objTable.Rows.Count > 0 Then
                ' The placeholder item has ID 0, which Save rejects at the bank-account check, so
                ' the user must pick a real account. When the query returns no rows the combo
                ' stays empty, SelectedItem is Nothing, and Save also reads 0.
                cboBankAccount.Items.Add(New basStringUtils.ComboItem("", 0, ""))
                For Each objRow In objTable.Rows
                    cboBankAccount.Items.Add(New basStringUtils.ComboItem(objRow("AccountName"), objRow("BankAccountID")))
                Next
            End If
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            ' Cleared in Finally so that a failed bank-account load still leaves the form
            ' unmodified and ready.
            Modified = False
            AddNew = False
            Populating = False

            If Not objTable Is Nothing Then
                objTable.Dispose()
            End If
            objTable = Nothing
            objRow = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Clears the named list and defines its columns in display order. Each call passes the data
    ''' column name, the caption, the width, the alignment and a format key such as "Currency" or
    ''' "TFDateInt". A name that matches neither case does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)
        Select Case strListView
            Case "tflvwTransactions"
                With tflvwTransactions
                    .TFClear()
                    .TFAddColumn("ARTransactionID", "Tran. ID", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("ReceiptType", "Type", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("ReceiptNumber", "Number", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("ReceiptDateInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("ReceiptAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("AppliedAmount", "Applied", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("RemainingBalance", "Remaining", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("PRONumber", "PRO #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("OriginalARTransactionID", "Orig. Tran.", 80, HorizontalAlignment.Center, "ID")
                    .TFAddColumn("CreatedDate", "Entered", 80, HorizontalAlignment.Center, "TFDate")
                End With
            Case "tflvwInvoices"
                With tflvwInvoices
                    .TFClear()
                    .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceDateInt", "Inv. Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("InvoiceAmount", "Inv. Amt.", 100, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("InvoiceBalance", "Balance", 100, HorizontalAlignment.Center, "Currency")
                End With
        End Select
    End Sub

    Private Sub GetOpenARTransactions()
        Dim objData As DataSet
        Try

            ' Loads open receipts for mintBillToContactID. The rest of the form treats each item's
            ' Tag as the ARTransactionID key, passing it to GetItem and using it as the ID for
            ' save, delete and apply.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetOpenARTransactions(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintBillToContactID, pobjUser.UserName)
            ' If the service call throws, the error is shown and the list keeps its previous rows.
            tflvwTransactions.SetDataTable(objData.Tables(0), New String() {"ARTransactionID"})

            objData.Dispose()
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not objData Is Nothing Then
                objData.Dispose()
            End If
        End Try
    End Sub

    Private Sub GetOpenInvoices()
        Dim objData As DataSet
        Try

            ' Asks for open "Charge" invoices of the current bill-to contact, with 0 as the next
            ' argument, and keys the list by InvoiceID.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetOpenInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, "Charge", mintBillToContactID, 0, pobjUser.UserName)
            tflvwInvoices.SetDataTable(objData.Tables(0), New String() {"InvoiceID"})

            If tflvwInvoices.Items.Count > 0 Then
                ' Pre-selecting the first invoice gives Apply Funds a target without an extra
                ' click.
                tflvwInvoices.Items.Item(0).Selected = True
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not objData Is Nothing Then
                objData.Dispose()
            End If
            ' In Finally, so the selected-total label is recalculated even when the load fails.
            DisplaySelectedInvoiceTotals()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search modally with this form as ReturnForm. Nothing here reads the
    ''' dialog's result, so any chosen contact must come back through that reference.
    ''' </summary>
    Private Sub lnkGetBillToCode_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        Dim frmSearch As frmContactSearch

        Try
            frmSearch = New frmContactSearch
            frmSearch.ContactType = "BillTo"
            ' Whatever is already typed is passed as the starting search code.
            frmSearch.ContactCode = txtBillToCode.Text
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not frmSearch Is Nothing Then
                frmSearch.Dispose()
            End If
            UpdateUI()
        End Try
    End Sub

    Private Sub txtBillToCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter
        ' Resets on focus, so only typing during this visit to the box counts as a change.
        mbBillToCodeModified = False
    End Sub

    Private Sub txtBillToCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged
        ' Programmatic fills run with Populating set, so loading a contact does not mark the code
        ' as typed.
        If Populating Then Exit Sub
        mbBillToCodeModified = True
    End Sub

    ''' <summary>
    ''' Resolves a typed bill-to code when focus leaves the box, but only when the user changed it.
    ''' A blank code clears the form through BillToContactID = 0.
    ''' </summary>
    Private Sub txtBillToCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave
        Dim objData As DataTable
        Try
            If mbBillToCodeModified Then
                If Trim(txtBillToCode.Text) = "" Then
                    BillToContactID = 0
                Else
                    ' Uses the GetContact overload that looks up by code string instead of by ID.
                    objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtBillToCode.Text).Tables(0)
                    If objData.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        BillToContactID = 0
                        ' Once the setter finishes, Populating is back to False, so this clear
                        ' fires TextChanged and sets the flag again. The reset in Finally stops
                        ' that from triggering a second lookup.
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                        txtBillToCode.Focus()
                    Else
                        ' If several contacts match, the first row wins. Assigning the ID runs the
                        ' full reload.
                        BillToContactID = objData.Rows(0)("ContactID")
                    End If
                End If
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            ' Cleared even after an error, so the next Leave without typing does nothing.
            mbBillToCodeModified = False
            If Not objData Is Nothing Then
                objData.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stretches the frames to the client area and splits the height evenly between the receipt and
    ''' invoice frames. Each axis is laid out only when the base size is at least the minimum, and
    ''' any layout exception is ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)
            If ResizeFormWidth >= MinimumSize.Width Then
                ' Example: client width 800 with fraCustomer.Left 8 gives a frame width of 784.
                ' The Close link then sits 8 pixels inside the right edge, and the Add and Delete
                ' links align under it.
                fraCustomer.Width = Me.ClientSize.Width - (fraCustomer.Left * 2)
                lnkClose.Left = fraCustomer.Width - 8 - lnkClose.Width
                lnkAddTransaction.Left = lnkClose.Left
                lnkDeleteTransaction.Left = lnkClose.Left

                fraAvailableFunds.Width = fraCustomer.Width
                fraOpenInvoices.Width = fraCustomer.Width
                tflvwTransactions.Width = fraAvailableFunds.Width - (2 * tflvwTransactions.Left)
                lblInvoicesTotalSelectedData.Left = tflvwTransactions.Width - lblInvoicesTotalSelectedData.Width - 8
                lblInvoicesTotalSelected.Left = lblInvoicesTotalSelectedData.Left - lblInvoicesTotalSelected.Width - 4
                tflvwInvoices.Width = tflvwTransactions.Width
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' Example: client height 600 with fraAvailableFunds.Top 100 gives (600 - 10 - 100)
                ' / 2 = 245. The invoice frame then starts at 350 and ends at 595, leaving a
                ' 5-pixel bottom margin.
                fraAvailableFunds.Height = (Me.ClientSize.Height - 5 - 5 - fraAvailableFunds.Top) / 2
                fraOpenInvoices.Height = fraAvailableFunds.Height
                fraOpenInvoices.Top = fraAvailableFunds.Top + fraAvailableFunds.Height + 5

                tflvwTransactions.Height = fraAvailableFunds.Height - 5 - tflvwTransactions.Top
                ' The total label is pinned to the bottom of the invoice frame, and the invoice
                ' list fills the space above it.
                lblInvoicesTotalSelected.Top = fraOpenInvoices.Height - lblInvoicesTotalSelected.Height - 5
                lblInvoicesTotalSelectedData.Top = lblInvoicesTotalSelected.Top
                tflvwInvoices.Height = lblInvoicesTotalSelected.Top - 5 - tflvwInvoices.Top
            End If

        Catch exc As Exception
            'ignore
        End Try
    End Sub

    ''' <summary>
    ''' This form works only through its own links, so every MDI File command is turned off whenever
    ''' the state is refreshed.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", False)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", False)
        End With

        ' Detail fields are editable while adding or when exactly one receipt is selected. With
        ' two or more selected, they lock.
        cboReceiptType.Enabled = AddNew Or tflvwTransactions.SelectedItems.Count = 1
        txtReceiptNumber.Enabled = AddNew Or tflvwTransactions.SelectedItems.Count = 1
        datReceiptDate.Enabled = AddNew Or tflvwTransactions.SelectedItems.Count = 1
        tfdecReceiptAmount.Enabled = AddNew Or tflvwTransactions.SelectedItems.Count = 1
        ' Amount to apply has no AddNew clause, because a receipt being added has not been saved
        ' yet.
        tfdecAmountToApply.Enabled = tflvwTransactions.SelectedItems.Count = 1
        cboBankAccount.Enabled = AddNew Or tflvwTransactions.SelectedItems.Count = 1

        ' While an edit is pending, Add acts as Save and Delete acts as Cancel. The transaction
        ' list and the invoice frame are disabled so the selection cannot change under the edit.
        lnkAddTransaction.Text = IIf(Modified, "Save", "Add")
        lnkDeleteTransaction.Text = IIf(Modified, "Cancel", "Delete")
        lnkAddTransaction.Enabled = mintBillToContactID <> 0
        lnkDeleteTransaction.Enabled = Modified Or tflvwTransactions.SelectedItems.Count = 1
        tflvwTransactions.Enabled = Not Modified

        ' Applying needs a nonzero remaining balance, exactly one receipt and at least one
        ' invoice. Creating a memo drops the invoice condition.
        lnkApplyFunds.Enabled = tfdecRemainingBalance.Value <> 0 And tflvwTransactions.SelectedItems.Count = 1 And tflvwInvoices.SelectedItems.Count <> 0
        lnkCreateMemo.Enabled = tfdecRemainingBalance.Value <> 0 And tflvwTransactions.SelectedItems.Count = 1

        ' Example: "Credit Memo" contains "Memo", so the reason combo is enabled, while for
        ' "Check" it is disabled.
        cboCMReasons.Enabled = InStr(cboReceiptType.Text, "Memo", CompareMethod.Text) > 0
        lblReceiptNumber.Text = IIf(cboReceiptType.Text = "Check", "Check #", "Reference #")

        fraOpenInvoices.Enabled = Not Modified

        MyBase.UpdateUI()
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Close()
    End Sub

    ''' <summary>
    ''' Fills the detail frame from the selected receipt's row. Its Finally clears Modified and
    ''' AddNew, which is why Cancel reuses it to drop a pending edit.
    ''' </summary>
    Private Sub PickTransaction()
        Dim objRow As DataRow
        Try

            ' Raised so that Modify and the receipt-type handler ignore the fills below.
            Populating = True

            If tflvwTransactions.SelectedItems.Count = 0 Then
                ClearFields(fraAvailableFunds)
                ' The balance and apply fields are blanked separately from
                ' ClearFields(fraAvailableFunds).
                tfdecRemainingBalance.Text = ""
                tfdecAmountToApply.Text = ""

            Else
                ' The item's Tag is the key that GetItem uses to return the underlying DataRow.
                objRow = tflvwTransactions.GetItem(tflvwTransactions.SelectedItems(0).Tag)
                cboReceiptType.Text = Nz(objRow("ReceiptType"))
                txtReceiptNumber.Text = Nz(objRow("ReceiptNumber"))
                datReceiptDate.IntValue = objRow("ReceiptDateInt")
                tfdecReceiptAmount.Value = Nz(objRow("ReceiptAmount"), 0)
                tfdecRemainingBalance.Value = Nz(objRow("RemainingBalance"), 0)
                ' Amount to apply defaults to the full remaining balance.
                tfdecAmountToApply.Value = Nz(objRow("RemainingBalance"), 0)
                ' The post date used when applying funds starts as the receipt date.
                datPostDate.IntValue = Nz(objRow("ReceiptDateInt"), Nothing)
                cboCMReasons.Text = Nz(objRow("MemoReason"))

                ' Selects the bank account whose ID matches the row. If none matches, the combo
                ' keeps its previous selection.
                For Each oItem As basStringUtils.ComboItem In cboBankAccount.Items
                    If oItem.ID = Nz(objRow("BankAccountID"), 0) Then
                        cboBankAccount.SelectedItem = oItem
                        Exit For
                    End If
                Next
                objRow = Nothing
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            Modified = False
            Populating = False
            AddNew = False
            UpdateUI()
        End Try
    End Sub

    Private Sub tflvwTransactions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwTransactions.SelectedIndexChanged
        PickTransaction()
    End Sub

    ''' <summary>
    ''' Has two modes. With no edit pending it opens a blank receipt for entry; with an edit pending
    ''' it saves the receipt and reloads the list.
    ''' </summary>
    Private Sub lnkAddTransaction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddTransaction.LinkClicked
        Try
            If Modified Then
                Dim lngTransactionID As Integer
                ' A new receipt is saved with ID 0, and an existing one with the selected item's
                ' Tag.
                If AddNew Then lngTransactionID = 0 Else lngTransactionID = tflvwTransactions.SelectedItems(0).Tag

                Dim intBankAccountID As Integer = If(cboBankAccount.SelectedItem Is Nothing, 0, DirectCast(cboBankAccount.SelectedItem, basStringUtils.ComboItem).ID)

                If intBankAccountID = 0 Then
                    Throw New Exception("You must select a credit account for this transaction.")
                End If

                Dim decAmount As Decimal
                Dim strReason As String
                ' Memo types force the sign. Example: an entered -50 saves as 50 for "Credit Memo"
                ' and as -50 for "Debit Memo", and an entered 50 also saves as -50 for "Debit
                ' Memo". Other types keep the entered sign and send no reason.
                If cboReceiptType.Text = "Debit Memo" Then
                    decAmount = Math.Abs(tfdecReceiptAmount.Value) * -1
                    strReason = cboCMReasons.Text
                ElseIf cboReceiptType.Text = "Credit Memo" Then
                    decAmount = Math.Abs(tfdecReceiptAmount.Value)
                    strReason = cboCMReasons.Text
                Else
                    decAmount = tfdecReceiptAmount.Value
                    strReason = ""
                End If

                ' The service returns the ID of the saved row, which is used to reselect it after
                ' the reload.
                lngTransactionID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).SaveARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngTransactionID, mintBillToContactID, 0, cboReceiptType.Text, txtReceiptNumber.Text, strReason, datReceiptDate.IntValue, decAmount, 0, 0, intBankAccountID, pobjUser.UserName)

                GetOpenARTransactions()

                If tflvwTransactions.PickItem(CStr(lngTransactionID)) Then
                    tflvwTransactions.SelectedItems(0).EnsureVisible()
                Else
                    ' When the saved row is not in the reloaded list, PickTransaction resets the
                    ' fields and clears the edit flags.
                    PickTransaction()
                End If

            Else
                ClearFields(fraAvailableFunds)
                datReceiptDate.Value = Today
                ' AddNew enables the detail fields through UpdateUI. The UpdateUI call comes
                ' before Focus because focus cannot move into a disabled control.
                AddNew = True
                Modified = True
                UpdateUI()

                txtReceiptNumber.Focus()
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Like Add, this link has two modes: Cancel when an edit is pending, otherwise Delete.
    ''' </summary>
    Private Sub lnkDeleteTransaction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteTransaction.LinkClicked
        Dim intSelectedIndex As Integer
        Dim intResult As MsgBoxResult
        Try
            If Modified Then
                'Cancel adding new item
                PickTransaction()
            Else
                'Delete receipt
                If tflvwTransactions.SelectedItems.Count <> 1 Then Exit Sub

                ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                intResult = MsgBox("Are you sure you want to delete this receipt?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                intSelectedIndex = tflvwTransactions.SelectedItems(0).Index
                If intResult = MsgBoxResult.No Then Exit Sub

                ' On a True result the current contact is reloaded, which refreshes both lists and
                ' reselects the first receipt.
                If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).DeleteARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, tflvwTransactions.SelectedItems(0).Tag, pobjUser.UserName) Then
                    BillToContactID = mintBillToContactID
                End If

            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the transaction-detail dialog to apply part of the selected receipt to the selected
    ''' invoices, then refreshes both lists if the dialog returns OK.
    ''' </summary>
    Private Sub lnkApplyFunds_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkApplyFunds.LinkClicked
        Dim frm As frmInvoiceTransactionDetail

        Try

            If tflvwTransactions.SelectedItems.Count <> 1 Then Exit Sub
            If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub

            ' Sized to the selection. Example: 3 selected invoices give an array with indices 0 to
            ' 2.
            Dim arrIDs(tflvwInvoices.SelectedItems.Count - 1) As Integer

            If tfdecAmountToApply.Value = 0 Then Throw New Exception("Please specify amount of payment to be applied.")
            ' Only zero and amounts above the remaining balance are rejected here.
            If tfdecAmountToApply.Value > tfdecRemainingBalance.Value Then Throw New Exception("Amount to apply must be equal or less than remaining balance.")

            Dim lngARTransactionID As Integer = tflvwTransactions.SelectedItems(0).Tag
            ' LoadInvoiceID comes from the receipt's own row, looked up by its ID string.
            Dim lngLoadInvoiceID As Integer = Nz(tflvwTransactions.GetItem(lngARTransactionID.ToString)("LoadInvoiceID"), 0)

            Dim i As Integer = 0
            For Each objITem As ListViewItem In tflvwInvoices.SelectedItems
                arrIDs(i) = tflvwInvoices.GetItem(objITem.Tag)("InvoiceID")
                i += 1
            Next

            frm = New frmInvoiceTransactionDetail
            ' Passes the "Charge" context, the receipt ID, the invoice IDs, the amount and the
            ' post date to the dialog.
            frm.SetApplyContext("Charge", lngARTransactionID, arrIDs, tfdecAmountToApply.Value, datPostDate.Value, lngLoadInvoiceID)
            frm.ReturnForm = Me

            With frm
                .ShowDialog()
                If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                    GetOpenARTransactions()
                    GetOpenInvoices()
                    ' Keeps the same receipt selected if it is still open. Otherwise the first
                    ' receipt is selected, and with an empty list PickTransaction clears the
                    ' fields.
                    If Not tflvwTransactions.PickItem(CStr(lngARTransactionID)) Then
                        If tflvwTransactions.Items.Count > 0 Then
                            tflvwTransactions.Items(0).Selected = True
                        Else
                            PickTransaction()
                        End If
                    End If
                    ' The first selected invoice is reselected if it is still listed. Otherwise
                    ' the selection falls back to the first invoice.
                    If Not tflvwInvoices.PickItem(CStr(arrIDs(0))) Then
                        If tflvwInvoices.Items.Count > 0 Then
                            tflvwInvoices.Items(0).Selected = True
                        End If
                    End If
                End If
            End With

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            UpdateUI()
            ' UpdateUI runs before the dialog is disposed, and frm is Nothing if a guard exited
            ' early.
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            frm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Creates a credit memo from part of the selected receipt's remaining balance, using the
    ''' balance stored in the row rather than the form fields.
    ''' </summary>
    Private Sub lnkCreateMemo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateMemo.LinkClicked

        Dim drTransaction As DataRow

        Try

            With tflvwTransactions
                If .SelectedItems.Count <> 1 Then Exit Sub
                drTransaction = .GetItem(.SelectedItems(0).Tag)
            End With

            With drTransaction
                If Nz(.Item("RemainingBalance"), 0) = 0 Then Throw New Exception("There is no remaining balance on the selected receipt.")
                ' A row that already carries OriginalARTransactionID was itself created from
                ' another receipt, and this call is what sets that link.
                If Nz(.Item("OriginalARTransactionID"), 0) <> 0 Then Throw New Exception("Cannot create a credit memo from another credit memo.")
                If tfdecAmountToApply.Value <= 0 Then Throw New Exception("Please specify amount of payment to be applied.")
                If tfdecAmountToApply.Value > Nz(.Item("RemainingBalance"), 0) Then Throw New Exception("Amount to apply must be equal or less than remaining balance.")

                ' Example: a receipt with 100 remaining and 40 to apply produces a new "Credit
                ' Memo" of 40 with ID 0. It copies the source's receipt number and date, passes
                ' the source ARTransactionID as the link, and passes 0 as the bank account.
                CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).SaveARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintBillToContactID, 0, "Credit Memo", Nz(.Item("ReceiptNumber")), "", Nz(.Item("ReceiptDateInt"), Nothing), tfdecAmountToApply.Value, .Item("ARTransactionID"), 0, 0, pobjUser.UserName)

            End With

            GetOpenARTransactions()
            If tflvwTransactions.Items.Count > 0 Then
                ' After the reload the first receipt is selected, not the source receipt.
                tflvwTransactions.Items(0).Selected = True
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally

            UpdateUI()

        End Try
    End Sub

    ''' <summary>
    ''' Counts a change as an edit only when it is not a programmatic fill and the active control
    ''' sits directly in the receipt detail frame. Typing a bill-to code or selecting invoices
    ''' therefore never switches Add to Save.
    ''' </summary>
    Public Overrides Sub Modify()
        Try
            If Populating Then Exit Sub
            ' When ActiveControl is Nothing, this throws and the exception is ignored.
            If ActiveControl.Parent Is fraAvailableFunds Then MyBase.Modify()
        Catch exc As Exception
            'ignore
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)

        ' Focus can only be moved once the form is shown, so the first activation sets it instead
        ' of the constructor.
        If Not mbActivated Then
            txtBillToCode.Focus()
            mbActivated = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus down the entry fields toward the Add link. sender.name is resolved
    ''' late-bound and compared case-insensitively.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tfdecReceiptAmount.KeyDown, datReceiptDate.KeyDown, txtBillToCode.KeyDown, txtReceiptNumber.KeyDown, cboReceiptType.KeyDown
        If e.KeyCode = Keys.Enter Then
            Select Case sender.name
                Case "txtBillToCode"
                    ' Runs the lookup immediately. Because it resets the modified flag, the real
                    ' Leave that follows does not repeat it.
                    If mbBillToCodeModified Then txtBillToCode_Leave(txtBillToCode, New EventArgs)
                    ' Focus moves on only when a contact was actually loaded, so an invalid code
                    ' keeps focus in the box.
                    If mintBillToContactID <> 0 Then lnkAddTransaction.Focus()
                Case "cboReceiptType"
                    txtReceiptNumber.Focus()
                Case "txtReceiptNumber"
                    datReceiptDate.Focus()
                Case "datReceiptDate"
                    tfdecReceiptAmount.Focus()
                Case "tfdecReceiptAmount"
                    lnkAddTransaction.Focus()
            End Select
        End If
    End Sub


    Private Sub cboReceiptType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReceiptType.SelectedIndexChanged
        ' Skipped while a row is loaded, so a stored memo reason is not wiped by setting the
        ' receipt type.
        If Populating Then Exit Sub
        If InStr(cboReceiptType.Text, "Memo", CompareMethod.Text) = 0 Then cboCMReasons.Text = ""
    End Sub

    Private Sub tflvwInvoices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwInvoices.SelectedIndexChanged
        DisplaySelectedInvoiceTotals()
    End Sub

    ''' <summary>
    ''' Sums InvoiceBalance over the selected invoices. Example: balances of 100, 250.50 and 49.50
    ''' give 400, shown in currency format, and no selection shows zero.
    ''' </summary>
    Private Sub DisplaySelectedInvoiceTotals()
        Dim intCount As Integer
        Dim decTotal As Decimal
        Try
            intCount = 0

            For Each lvItem As ListViewItem In tflvwInvoices.SelectedItems
                decTotal += tflvwInvoices.GetItem(lvItem.Tag)("InvoiceBalance")
                intCount += 1
            Next

            lblInvoicesTotalSelectedData.Text = Format(decTotal, "Currency")
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' KeyPreview is on, so Delete pressed in any control reaches here. When no edit is
        ' pending, it reloads the current bill-to and clears the receipt fields.
        If e.KeyCode = Keys.Delete AndAlso mintBillToContactID <> 0 AndAlso Not Modified Then
            ' This runs the full BillToContactID setter again, so both lists are fetched fresh
            ' from the service.
            BillToContactID = mintBillToContactID
        End If
    End Sub
End Class
