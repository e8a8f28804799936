' Lets the user pick open invoices, tick the ones to pay, choose a funding bank account, a first
' check number, a check date and a grouping rule, and then asks the remote IInvoices service to
' create a batch of checks. Invoices arrive either from a caller through SetInvoiceDataTable or
' from lnkGetInvoices, which filters by the bill-to and agent contacts held in fields. ItemCheck,
' UpdateTotals and the grouping options keep the running invoice count, check count and amount in
' shared fields that the create-checks confirmation reads. The inherited Populating flag is raised
' during programmatic changes so that change handlers skip their work. Option Compare Text makes
' string comparisons such as "BillTo" or "Check" ignore case.
Option Compare Text

Imports BridaLin
Partial Public Class frmAPCreateTransactions
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Agent contact used as an invoice filter; 0 means no agent filter is set, and it is also
    ''' overwritten by SetInvoiceDataTable.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Set by the contact search link to "BillTo" or "Agent" so the ContactID setter knows which
    ''' contact the search result belongs to.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' True only after a user edit of the bill-to code since the box was entered; txtCode_Leave
    ''' validates the code only when this is set.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Bill-to contact used as an invoice filter; kept at 0 whenever the last lookup found no
    ''' contact.
    ''' </summary>
    Private mintBillToContactID As Integer

    ''' <summary>
    ''' Sub-item indexes count from 0 in the column order built by SetupColumnHeaders
    ''' (InvoiceBalance is the seventh column), so reordering those columns breaks every total.
    ''' </summary>
    Private Const SUBITEM_INVOICEBALANCE As Integer = 6
    ''' <summary>
    ''' Hidden payee ID column read to build the grouping key for the check count.
    ''' </summary>
    Private Const SUBITEM_BILLASCONTACTID As Integer = 7
    ''' <summary>
    ''' Hidden bill-to ID column, joined with the payee ID when checks are grouped by payee and
    ''' bill-to.
    ''' </summary>
    Private Const SUBITEM_BILLTOCONTACTID As Integer = 8

    ''' <summary>
    ''' The three totals are rebuilt from scratch by UpdateTotals and tflvwInvoices_ItemCheck and
    ''' read by the confirmation prompt in lnkCreateChecks_LinkClicked.
    ''' </summary>
    Private mintTotalInvoices As Integer
    Private mintTotalAPTransactions As Integer
    
    Private mdecTotalAmount As Decimal

    ''' <summary>
    ''' InitializeForm runs after InitializeComponent because it fills controls that
    ''' InitializeComponent creates; any error it throws propagates out of the constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Receives the contact picked in the contact search form and routes it by mstrContactType;
    ''' when that field holds neither value, the ID is dropped.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            'This property will be called by the web when 
            'returning from the new contact page
            If mstrContactType = "BillTo" Then
                Me.BillToContactID = Value
            End If
            If mstrContactType = "Agent" Then
                Me.AgentContactID = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting this validates the ID against the contact service and shows the matching code and
    ''' name, so callers can assign any ID and read back 0 if it was not found.
    ''' </summary>
    Public Property BillToContactID() As Integer
        Get
            BillToContactID = mintBillToContactID
        End Get
        Set(ByVal Value As Integer)
            Dim rsTemp As DataTable
            Dim boolOldPopulating As Boolean

            Try
                'make sure this is a valid ContactID
                rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, False).Tables(0)
                'Set a global constant to prevent triggering calls
                boolOldPopulating = Populating
                ' Raising Populating keeps txtContactCode_TextChanged from marking the code as
                ' user-edited while the boxes are filled below.
                Populating = True
                ' An unknown ID is stored as 0 and both text boxes are cleared, so the invoice
                ' filter falls back to no bill-to contact.
                If rsTemp.Rows.Count = 0 Then
                    'Invalid ContactID, set internal ContactID to 0
                    mintBillToContactID = 0
                Else
                    mintBillToContactID = Value
                End If

                If mintBillToContactID = 0 Then
                    Me.txtBillToCode.Text = ""
                    Me.txtBillToName.Text = ""
                Else
                    Me.txtBillToCode.Text = CType(rsTemp.Rows(0).Item("ContactCode"), String)
                    ' The name goes through basMain.Nz before the cast, while the code column is
                    ' cast directly.
                    Me.txtBillToName.Text = CType(basMain.Nz(rsTemp.Rows(0).Item("ContactName")), String)
                     
                End If
            Catch exc As Exception
                ' If the lookup fails, the error is shown and the stored ID keeps its previous
                ' value.
                basErrorHandler.ShowErrorMsg(exc, False)
            Finally
                ' Restores the caller's Populating value instead of forcing False, so this setter
                ' can run inside another populating block.
                Populating = boolOldPopulating
                If Not rsTemp Is Nothing Then
                    rsTemp.Dispose()
                End If
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Works like BillToContactID but for the agent filter and the agent text boxes.
    ''' </summary>
    Public Property AgentContactID() As Integer
        Get
            AgentContactID = mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Dim rsTemp As DataTable
            Dim boolOldPopulating As Boolean

            Try
                'make sure this is a valid ContactID
                rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, False).Tables(0)
                'Set a global constant to prevent triggering calls
                boolOldPopulating = Populating
                Populating = True
                If rsTemp.Rows.Count = 0 Then
                    'Invalid ContactID, set internal ContactID to 0
                    mintAgentContactID = 0
                Else
                    ' The agent ID is stored only when the contact service returns a row for it.
                    mintAgentContactID = Value
                End If

                If mintAgentContactID = 0 Then
                    Me.txtAgentCode.Text = ""
                    Me.txtAgentName.Text = ""
                Else
                    Me.txtAgentCode.Text = CType(rsTemp.Rows(0).Item("ContactCode"), String)
                    Me.txtAgentName.Text = CType(basMain.Nz(rsTemp.Rows(0).Item("ContactName")), String)

                End If

            Catch exc As Exception
                basErrorHandler.ShowErrorMsg(exc, False)
            Finally
                ' Restores Populating as it was before this setter ran, for the same reason as the
                ' bill-to setter.
                Populating = boolOldPopulating
                If Not rsTemp Is Nothing Then
                    rsTemp.Dispose()
                End If
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Sets up defaults (today's check date and invoice cutoff), the invoice columns and the bank
    ''' account list. Errors are rethrown to the constructor rather than shown.
    ''' </summary>
    Private Sub InitializeForm()

        Dim rsTemp As DataTable
        Dim rsRow As DataRow

        Try
            TFInitializeForm()
            datCheckDate.Value = Now
            datInvoiceDateTo.Value = Now
            Call SetupColumnHeaders("tflvwInvoices")

            '---------- populate BankAccounts ComboBox if list exists
            'Open Recordset with required info and check to see if any records exist so list will be empty and
            'user will be unable to complete a necessary procedure
            rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetBankAccounts( _
                    basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                    0, "", "", "", "", True, _
                    basMain.pobjUser.UserName).Tables(0)


            ' Items are cleared before loading. If the service returns no accounts, the list stays
            ' empty and lnkCreateChecks_LinkClicked refuses to create checks.
            cboBankAccount.Items.Clear()

            'if recprdset is not empty then add accounts to list
            If rsTemp.Rows.Count > 0 Then
                'add an empty row with ID = 0
                cboBankAccount.Items.Add(New basStringUtils.ComboItem("", 0, ""))
                ' A blank first item with ID 0 comes before the real accounts, so picking it
                ' counts as no account in lnkCreateChecks_LinkClicked.
                For Each rsRow In rsTemp.Rows
                    cboBankAccount.Items.Add(New basStringUtils.ComboItem(CType(rsRow.Item("AccountName"), String), CType(rsRow.Item("BankAccountID"), Integer)))
                Next rsRow

            End If
        Catch exc As Exception
            Throw exc
        End Try
        
    End Sub

    ''' <summary>
    ''' Only the name "tflvwInvoices" is handled; any other name leaves the list untouched. TFClear
    ''' runs first so repeated calls do not duplicate columns.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)

        Dim objListView As PRILAVEX.ctlTFListview

        If strListView = "tflvwInvoices" Then
            objListView = Me.tflvwInvoices
            objListView.TFClear()
            ' Column order fixes the sub-item indexes in the SUBITEM constants; the last two
            ' columns have width 0 so the IDs stay hidden but readable.
            objListView.TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
            objListView.TFAddColumn("BillAsContactName", "Payee", 120, HorizontalAlignment.Left, "")
            objListView.TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
            objListView.TFAddColumn("InvoiceDateInt", "Inv. Date", 80, HorizontalAlignment.Center, "TFDateInt")
            objListView.TFAddColumn("FirstPRODateInt", "1st PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
            objListView.TFAddColumn("InvoiceAmount", "Inv. Amt.", 100, HorizontalAlignment.Center, "Currency")
            objListView.TFAddColumn("InvoiceBalance", "Balance", 100, HorizontalAlignment.Center, "Currency")
            objListView.TFAddColumn("BillAsContactID", "ID", 0, HorizontalAlignment.Center, "Currency")
            objListView.TFAddColumn("BillToContactID", "ID", 0, HorizontalAlignment.Center, "Currency")
        End If

    End Sub

    ''' <summary>
    ''' Binds an invoice table keyed by InvoiceID and configures the form for a payment type; only
    ''' "Check" is accepted.
    ''' </summary>
    Public Sub SetInvoiceDataTable(ByVal strPaymentType As String, ByVal intAgentContactID As Integer, ByVal objDTInvoices As DataTable)

        Try
            mintAgentContactID = intAgentContactID
            ' The InvoiceID key is what lets lnkCreateChecks_LinkClicked map each checked item's
            ' Tag back to its data row.
            tflvwInvoices.SetDataTable(objDTInvoices, New String() {"InvoiceID"})

            If strPaymentType = "Check" Then
                Me.Text = "Create Checks"
                fraCheckOptions.Visible = True
            Else
                ' Any other payment type throws after the table is already bound, so the list
                ' shows the invoices even though the call fails.
                Throw New Exception("Unknown payment type: " + strPaymentType)
            End If

        Catch exc As Exception
            Throw exc
        Finally
            ' Totals are recomputed in Finally, so the label matches whatever the list now holds
            ' on both success and failure.
            UpdateTotals()
        End Try

    End Sub

    ''' <summary>
    ''' Validates the inputs, confirms with the user, sends the checked invoice IDs to
    ''' CreateAPTransactionBatch and opens a form showing the result. Each validation failure throws
    ''' into the Catch, which shows the message and leaves the form open.
    ''' </summary>
    Private Sub lnkCreateChecks_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateChecks.LinkClicked
        Dim objInvoices As IInvoices
        Dim rsTemp As DataSet
        Dim lngAPTransactionBatchID As Int32
        Dim lngAPTransactionsCreated As Int32
        Dim lngAPTransactionsWithErrors As Int32
        Dim lngFirstAPTransactionID As Int32
        Dim rsRowInvoice As DataRow
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim arrInvoiceIDs() As Integer
        Dim intCounter As Integer
        Dim lngFirstCheckNumber As Integer
        Dim lngBankAccountID As Integer
        Dim strGroupBy As String
        Dim frmAPTransaction As PRILAVEX.frmTFBase


        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            objInvoices = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)

            If Me.tflvwInvoices.CheckedItems.Count = 0 Then
                Throw New Exception("There are no invoices selected.")
            End If

            ' A first check number of 0 is rejected, so cboBankAccount_SelectedIndexChanged or the
            ' user must supply one.
            If Me.tfdecBeginningCheckNumber.Value = 0 Then
                Throw New Exception("Please specify the first check number to be created.")
            Else
                lngFirstCheckNumber = CInt(Me.tfdecBeginningCheckNumber.Value)
            End If

            If Me.cboBankAccount.SelectedItem Is Nothing Then
                lngBankAccountID = 0
            Else
                ' A selected blank item yields ID 0 and is rejected by the check that follows,
                ' just like having no selection.
                lngBankAccountID = CType(cboBankAccount.SelectedItem, basStringUtils.ComboItem).ID
            End If

            If lngBankAccountID = 0 Then
                Throw New Exception("You must select a funding account for this transaction.")
            End If

            'load array with invoice IDs
            ReDim arrInvoiceIDs(Me.tflvwInvoices.CheckedItems.Count - 1)
            intCounter = 0
            ' The ID array has exactly one slot per checked item; each item's Tag is the key used
            ' to look up its data row.
            For Each objListItem In Me.tflvwInvoices.CheckedItems
                rsRowInvoice = tflvwInvoices.GetItem(CType(objListItem.Tag, String))
                arrInvoiceIDs(intCounter) = CType(rsRowInvoice.Item("InvoiceID"), Integer)
                intCounter = intCounter + 1
            Next objListItem

            ' The wording uses totals from the last recount: for example, 3 checks totalling 1500
            ' produce "create 3 checks for" followed by 1500 in the currency format. Answering No
            ' leaves without calling the service, and Finally still resets the cursor.
            If MsgBox("You are about to create " & _
                        IIf(mintTotalAPTransactions = 1, "one check", mintTotalAPTransactions.ToString + " checks") & _
                        " for " & Format(mdecTotalAmount, "Currency") & _
                        ". Are you sure you want to continue?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = Microsoft.VisualBasic.MsgBoxResult.No Then
                Exit Sub
            End If

            ' The text passed to the service must match one of the three grouping choices; no
            ' option checked falls through to one check per invoice.
            If Me.optGroupByPayeeBillTo.Checked Then
                strGroupBy = "One Per Payee/Bill To"
            ElseIf Me.optGroupByPayee.Checked Then
                strGroupBy = "One Per Payee"
            Else
                strGroupBy = "One Per Invoice"
            End If

            'the following automatically posts the check.
            rsTemp = objInvoices.CreateAPTransactionBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "Check", _
                lngFirstCheckNumber, CInt(datCheckDate.IntValue), lngBankAccountID, arrInvoiceIDs, strGroupBy, basMain.pobjUser.UserName)

            ' Only the first row of the result is read, and Nz turns null columns into 0; a batch
            ' ID of 0 is treated as a failure.
            lngAPTransactionBatchID = CInt(basMain.Nz(rsTemp.Tables(0).Rows(0).Item("APTransactionBatchID"), 0))
            lngAPTransactionsCreated = CInt(basMain.Nz(rsTemp.Tables(0).Rows(0).Item("APTransactions"), 0))
            lngAPTransactionsWithErrors = CInt(basMain.Nz(rsTemp.Tables(0).Rows(0).Item("Errors"), 0))
            lngFirstAPTransactionID = CInt(basMain.Nz(rsTemp.Tables(0).Rows(0).Item("FirstAPTransactionID"), 0))
            If lngAPTransactionBatchID = 0 Then
                Throw New Exception("Check creation failed due to an unknown error.")
            End If

            'frmAPTransactions
            If lngAPTransactionsCreated = 1 And lngAPTransactionsWithErrors = 0 Then
                frmAPTransaction = New PRILAVEX.frmAPTransaction
                DirectCast(frmAPTransaction, PRILAVEX.frmAPTransaction).APTransactionID = lngFirstAPTransactionID
            Else
                frmAPTransaction = New PRILAVEX.frmAPTransactionBatch
                DirectCast(frmAPTransaction, PRILAVEX.frmAPTransactionBatch).APTransactionBatchID = lngAPTransactionBatchID
            End If
            ' Modified is cleared before the new form opens, and DialogResult OK tells a caller
            ' that opened this form as a dialog that checks were created.
            Me.Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            frmAPTransaction.MdiParent = basMain.pfrmMDIMain
            frmAPTransaction.Show()
            ' When the form runs standalone, with no ReturnForm, the invoice list is reloaded with
            ' the current filters by calling the handler directly with Nothing arguments.
            If Me.ReturnForm Is Nothing Then
                Call lnkGetInvoices_LinkClicked(Nothing, Nothing)
            End If

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            objInvoices = Nothing
            Cursor.Current = System.Windows.Forms.Cursors.Default
            rsRowInvoice = Nothing
            If Not rsTemp Is Nothing Then
                rsTemp.Dispose()
            End If
            objListItem = Nothing
            If Not rsTemp Is Nothing Then
                rsTemp.Dispose()
            End If
            frmAPTransaction = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Standalone, the form closes itself; when opened for a ReturnForm, it only sets DialogResult
    ''' to Cancel. Modified is cleared in both cases.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        If Me.ReturnForm Is Nothing Then
            Me.Modified = False
            Me.Close()
        Else
            Me.Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Stretches the three frames to the client width with equal side margins and pins the links to
    ''' the right. For example, a client width of 800 with fraInvoices.Left at 8 gives frames 784
    ''' wide.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)
            ' Horizontal layout is skipped once the form is narrower than its minimum size, and
            ' vertical layout is skipped once it is shorter than its minimum height.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraInvoices.Width = Me.ClientSize.Width - (fraInvoices.Left * 2)
                fraFilters.Width = fraInvoices.Width
                fraCheckOptions.Width = fraInvoices.Width

                tflvwInvoices.Width = fraInvoices.Width - (tflvwInvoices.Left * 2)

                lnkGetInvoices.Left = fraCheckOptions.Width - lnkGetInvoices.Width - 5
                lnkCancel.Left = lnkGetInvoices.Left
                lnkCreateChecks.Left = lnkGetInvoices.Left

                ' Deselect All sits 5 pixels inside the list's right edge, and Select All sits 10
                ' pixels to its left.
                lnkDeselectAll.Left = tflvwInvoices.Left + tflvwInvoices.Width - 5 - lnkDeselectAll.Width
                lnkSelectAll.Left = lnkDeselectAll.Left - 10 - lnkSelectAll.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraInvoices.Height = Me.ClientSize.Height - 10 - fraInvoices.Top

                ' The list height leaves 5 pixels, the total label and another 5 pixels at the
                ' bottom of the frame, and the label and select links are then placed just under
                ' the list.
                tflvwInvoices.Height = fraInvoices.Height - 5 - lblInvoicesTotal.Height - 5 - tflvwInvoices.Top
                lblInvoicesTotal.Top = tflvwInvoices.Top + tflvwInvoices.Height + 5
                lblInvoicesTotalData.Top = lblInvoicesTotal.Top
                lnkSelectAll.Top = lblInvoicesTotal.Top
                lnkDeselectAll.Top = lblInvoicesTotal.Top
            End If

        Catch exc As Exception
            'skip
        End Try
    End Sub

    ''' <summary>
    ''' With a ReturnForm, the invoices come from the caller, so filters and Get Invoices are
    ''' disabled and the close link reads "Cancel"; standalone, it reads "Close".
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lnkCancel.Text = CStr(IIf(Me.ReturnForm Is Nothing, "Close", "Cancel"))
        fraFilters.Enabled = Me.ReturnForm Is Nothing
        lnkGetInvoices.Enabled = Me.ReturnForm Is Nothing

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Each time the bank account changes, the beginning check number is replaced with the next
    ''' number the service reports for that account.
    ''' </summary>
    Private Sub cboBankAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBankAccount.SelectedIndexChanged
        'when bank account changes get next check number for this accound
        Dim lngBankAccountID As Integer
        Dim lngCheckNumber As Integer

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            lngBankAccountID = CType(cboBankAccount.SelectedItem, basStringUtils.ComboItem).ID

            lngCheckNumber = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).GetNextCheckNumber(basMain.pRequestSettings, _
                                basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                lngBankAccountID, basMain.pobjUser.UserName)

            ' A returned 0 is treated as failure, the beginning check number is left unchanged,
            ' and the message is shown.
            If lngCheckNumber = 0 Then
                Throw New Exception("Could not retrieve next check number for the selected bank account.")
            Else
                tfdecBeginningCheckNumber.Value = lngCheckNumber
            End If

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handles both lookup links and opens a modal contact search prefilled with the current code.
    ''' mstrContactType is set first so the search form's write to ContactID reaches the right
    ''' property.
    ''' </summary>
    Private Sub lnkGetBillToCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked
        Dim frmContactSearch As PRILAVEX.frmContactSearch
        Try
            frmContactSearch = New PRILAVEX.frmContactSearch

            If sender.name = "lnkGetBillToCode" Then
                mstrContactType = "BillTo"
                frmContactSearch.ContactType = "BillTo"
                frmContactSearch.ContactCode = Me.txtBillToCode.Text
            ElseIf sender.name = "lnkGetAgentCode" Then
                mstrContactType = "Agent"
                frmContactSearch.ContactType = "Agent"
                frmContactSearch.ContactCode = Me.txtAgentCode.Text
            End If

            ' The search form gets this form as its ReturnForm, which is how the chosen contact
            ' comes back through ContactID.
            frmContactSearch.ReturnForm = Me
            frmContactSearch.ShowDialog(basMain.pfrmMDIMain)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            ' The search form is disposed once ShowDialog returns, and UpdateUI refreshes this
            ' form even after an error.
            If Not frmContactSearch Is Nothing Then frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Marks a code as edited only for changes made while Populating is False, so text set by the
    ''' contact properties never triggers validation on Leave.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged, txtBillToCode.TextChanged
        If Populating = False Then
            If sender Is txtBillToCode Then
                mbBillToCodeModified = True
            ElseIf sender Is txtAgentCode Then
                mbAgentCodeModified = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Resets the edited flag on entry, so Leave validates only edits made during this focus visit;
    ''' any sender other than the bill-to box is treated as the agent box.
    ''' </summary>
    Private Sub txtCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter, txtBillToCode.Enter
        If sender Is txtBillToCode Then
            mbBillToCodeModified = False
        Else
            mbAgentCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Validates an edited code when focus leaves the box. A blank code clears the contact through
    ''' its property; otherwise the code is looked up, and a missing code clears the boxes and puts
    ''' focus back.
    ''' </summary>
    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave, txtBillToCode.Leave
        Dim rsTemp As DataTable
        Try

            If sender Is txtBillToCode Then
                If mbBillToCodeModified = True Then
                    'check to make sure this Contact code is valid or is blank
                    If Trim(txtBillToCode.Text) = "" Then
                        BillToContactID = 0
                    Else
                        ' The lookup by code uses SearchContextSubscriberID, while the ID setter
                        ' validates against SubscriberID.
                        rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SearchContextSubscriberID, txtBillToCode.Text).Tables(0)
                        If rsTemp.Rows.Count = 0 Then
                            MsgBox("Invalid contact code.", , basMain.pstrMsgBoxTitle)
                            mintBillToContactID = 0
                            txtBillToCode.Text = ""
                            txtBillToName.Text = ""
                            txtBillToCode.Focus()
                        Else
                            ' Assigning through the property looks the contact up again by ID and
                            ' refills the code and name boxes under Populating.
                            BillToContactID = CType(rsTemp.Rows(0).Item("ContactID"), Integer)
                        End If
                    End If
                End If
            ElseIf sender Is txtAgentCode Then
                If mbAgentCodeModified = True Then
                    'check to make sure this Contact code is valid or is blank
                    If Trim(txtAgentCode.Text) = "" Then
                        AgentContactID = 0
                    Else
                        rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)
                        If rsTemp.Rows.Count = 0 Then
                            MsgBox("Invalid contact code.", , basMain.pstrMsgBoxTitle)
                            mintAgentContactID = 0
                            txtAgentCode.Text = ""
                            txtAgentName.Text = ""
                            txtAgentCode.Focus()
                        Else
                            AgentContactID = CType(rsTemp.Rows(0).Item("ContactID"), Integer)
                        End If
                    End If
                End If
            End If

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            ' Both flags are cleared here, which also drops the flag that clearing the text above
            ' set through TextChanged, so the next Leave does not validate again.
            mbBillToCodeModified = False
            mbAgentCodeModified = False
            If Not rsTemp Is Nothing Then
                rsTemp.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reloads invoices from the service, passing the current bill-to and agent contact IDs and the
    ''' datInvoiceDateTo date as filters, and binds the result as a check run.
    ''' </summary>
    Private Sub lnkGetInvoices_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetInvoices.LinkClicked
        Dim rsTemp As DataSet

        Try
            rsTemp = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).GetInvoices(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SearchContextSubscriberID, 0, 0, False, True, mintBillToContactID, mintAgentContactID, 0, _
                                            CInt(datInvoiceDateTo.IntValue), "", 0, 0, True, 1, 0, "", _
                                            basMain.pobjUser.UserName)

            ' The agent ID passed here is the field itself, so the field keeps its value; any
            ' error, including one from binding, is shown rather than thrown.
            SetInvoiceDataTable("Check", mintAgentContactID, rsTemp.Tables(0))

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        End Try
    End Sub

    ''' <summary>
    ''' Populating stays raised while every item is ticked so tflvwInvoices_ItemCheck does not
    ''' recount for each item; UpdateTotals then recounts once after Populating is lowered.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        Try
            Populating = True

            With tflvwInvoices
                Dim intCounter As Integer
                For intCounter = 0 To .Items.Count - 1
                    .Items(intCounter).Checked = True
                Next intCounter
            End With

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            UpdateUI()
            Populating = False
            UpdateTotals()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors Select All, and afterwards Populating is set to False rather than restored to an
    ''' earlier value.
    ''' </summary>
    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
        Try
            Populating = True

            With tflvwInvoices
                Dim intCounter As Integer
                For intCounter = 0 To .Items.Count - 1
                    .Items(intCounter).Checked = False
                Next intCounter
            End With

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            UpdateUI()
            Populating = False
            UpdateTotals()
        End Try

    End Sub

    ''' <summary>
    ''' Recounts from CheckedItems: invoices, the sum of balances, and the number of checks by
    ''' counting distinct grouping keys in a Collection.
    ''' </summary>
    Private Sub UpdateTotals()
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim colBill As Collection
        Dim strBillTo As String

        Try
            mintTotalInvoices = 0
            mintTotalAPTransactions = 0
            mdecTotalAmount = 0
            colBill = New Collection
            For Each objListItem In tflvwInvoices.CheckedItems
                mintTotalInvoices += 1
                'add this contact codes to the total APTransactions
                Try
                    If optGroupByPayee.Checked Then
                        strBillTo = objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                    Else
                        ' The key is "billto\payee". For example, checked invoices with payee 5
                        ' and bill-to 9, payee 5 and bill-to 9, and payee 5 and bill-to 12 give
                        ' two distinct keys, so 2 checks; grouped by payee they give 1, and one
                        ' per invoice they give 3.
                        strBillTo = objListItem.SubItems(SUBITEM_BILLTOCONTACTID).Text + "\" + objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                    End If

                    ' Collection.Add throws on a duplicate key; the empty Catch swallows it so
                    ' each key is counted once.
                    colBill.Add(strBillTo, strBillTo)
                Catch
                    'skip
                End Try
                ' The balance is parsed from the displayed sub-item text with CDec; text that does
                ' not parse jumps to the outer Catch, and the totals stay partial.
                mdecTotalAmount += CDec(objListItem.SubItems(SUBITEM_INVOICEBALANCE).Text)
            Next objListItem

            ' Grouping by payee, or by payee and bill-to, uses the distinct key count; one per
            ' invoice uses the invoice count.
            If Me.optGroupByPayeeBillTo.Checked Or Me.optGroupByPayee.Checked Then
                mintTotalAPTransactions = colBill.Count()
            Else
                mintTotalAPTransactions = mintTotalInvoices
            End If

            lblInvoicesTotalData.Text = Format(mdecTotalAmount, "Currency")


        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            objListItem = Nothing
            colBill = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item's state changes, so CheckedItems still shows the old state.
    ''' This handler therefore adds the changing item by e.NewValue and skips it in the loop instead
    ''' of calling UpdateTotals.
    ''' </summary>
    Private Sub tflvwInvoices_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwInvoices.ItemCheck
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim colBill As Collection
        Dim strBillTo As String

        Try
            ' Skipped during bulk changes; the caller recounts afterwards.
            If Populating = True Then Exit Sub

            mintTotalInvoices = 0
            mintTotalAPTransactions = 0
            mdecTotalAmount = 0
            colBill = New Collection
            ' Counts the item being changed only when it is about to become checked; if it is
            ' being unchecked, it is left out entirely.
            If e.NewValue = CheckState.Checked Then
                objListItem = tflvwInvoices.Items(e.Index)
                mintTotalInvoices += 1
                'add this contact codes to the total APTransactions
                Try
                    If optGroupByPayee.Checked Then
                        strBillTo = objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                    Else
                        strBillTo = objListItem.SubItems(SUBITEM_BILLTOCONTACTID).Text + "\" + objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                    End If
                    colBill.Add(strBillTo, strBillTo)
                Catch exc As Exception
                    'skip
                End Try

                mdecTotalAmount += CDec(objListItem.SubItems(SUBITEM_INVOICEBALANCE).Text)
            End If

            For Each objListItem In tflvwInvoices.CheckedItems
                ' Skips the changing item, so unchecking one of two checked invoices leaves a
                ' count of 1 and only the other balance.
                If objListItem.Index = e.Index Then
                    'skip
                Else
                    mintTotalInvoices += 1
                    'add this contact codes to the total APTransactions
                    Try
                        If optGroupByPayee.Checked Then
                            strBillTo = objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                        Else
                            strBillTo = objListItem.SubItems(SUBITEM_BILLTOCONTACTID).Text + "\" + objListItem.SubItems(SUBITEM_BILLASCONTACTID).Text
                        End If
                        colBill.Add(strBillTo, strBillTo)
                    Catch exc As Exception
                        'skip
                    End Try
                    mdecTotalAmount += CDec(objListItem.SubItems(SUBITEM_INVOICEBALANCE).Text)
                End If
            Next objListItem

            ' Same check-count rule as UpdateTotals; both must change together if the grouping
            ' rules change.
            If Me.optGroupByPayeeBillTo.Checked Or Me.optGroupByPayee.Checked Then
                mintTotalAPTransactions = colBill.Count()
            Else
                mintTotalAPTransactions = mintTotalInvoices
            End If

            lblInvoicesTotalData.Text = Format(mdecTotalAmount, "Currency")

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            objListItem = Nothing
            colBill = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A change of grouping changes the number of distinct keys, so the totals are recounted unless
    ''' the form is populating.
    ''' </summary>
    Private Sub optGroupBy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optGroupByPayeeBillTo.CheckedChanged, optGroupByOnePerInvoice.CheckedChanged
        If Me.Populating = False Then
            UpdateTotals()
        End If
    End Sub

End Class
