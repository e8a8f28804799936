' A form for entering and applying accounts-payable transactions for one agent contact. Choosing
' an agent (by code, by search dialog or through the ContactID properties) loads that agent's open
' AP transactions and open "Cost" invoices into two list views. Selecting a transaction copies it
' into the edit fields, from which the user can add, save, cancel, delete, apply funds to the
' selected invoices, split off a credit memo or create checks. All service calls are keyed on
' mintAgentContactID. The Populating flag stops programmatic fills from counting as edits, and
' Modified/AddNew switch the links between Add/Delete and Save/Cancel. Option Compare Text makes
' every string comparison here case-insensitive, including the Select Case on list and control
' names.
Option Compare Text

Imports BridaLin
Imports PRILAVEX.basStringUtils

Public Class frmAPTransactions
    Inherits PRILAVEX.frmTFBase

    'Order of fields mx**************************************************
    Private mintAgentContactID As Integer

    'Other private data mx**************************************************
    Private mstrAgentCode As String
    Private mstrAgentName As String
    ''' <summary>
    ''' Set only by typing in txtAgentCode while not populating. It is cleared on Enter and after
    ''' each Leave, so a lookup runs only for text the user actually changed.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Ensures the first activation, and only that one, puts focus in the agent code box.
    ''' </summary>
    Private mbActivated As Boolean

	'Private menu items
	Private mmnuCreateAPTransactions As MenuItem

    'Constructor mx**************************************************
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

		'------------------------------------
		'All objects have been initialized in InitializeComponent
		'------------------------------------
		InitializeForm()

    End Sub

#Region " Object Property Handlers "

	''' <summary>
	''' The getter reads the field directly. The setter goes through AgentContactID, so both names
	''' run the same full reload.
	''' </summary>
	Public Property ContactID() As Integer
		Get
			Return mintAgentContactID
		End Get
		Set(ByVal Value As Integer)
			Me.AgentContactID = Value
		End Set
	End Property


	''' <summary>
	''' Setting this reloads the whole form. Other methods assign the current value to it just to
	''' refresh after a delete or on the Delete key.
	''' </summary>
	Public Property AgentContactID() As Integer
        Get
            Return mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Const ksubName As String = "AgentContactID.Set"

            Dim dstContact As DataSet
            Dim drwContact As DataRow
            Dim bPopulating As Boolean

            Try
                ' The caller's Populating value is saved and restored in Finally, so a nested call
                ' does not end populating early. While it is true, filling txtAgentCode does not
                ' set mbAgentCodeModified.
                bPopulating = Me.Populating
                Me.Populating = True


                ' Fields are cleared before the zero check, so both clearing and loading start
                ' from empty controls.
                ClearFields(Me)

                ' Zero clears the agent. SetupColumnHeaders empties both lists and rebuilds their
                ' columns. Exit Property still runs Finally, which restores Populating and calls
                ' UpdateUI.
                If Value = 0 Then
                    mintAgentContactID = 0
                    mstrAgentCode = ""
                    mstrAgentName = ""

                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""

                    SetupColumnHeaders("tflvwInvoices")
                    SetupColumnHeaders("tflvwTransactions")

                    Exit Property
                End If

                'Get the contact information
                dstContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")),  _
                    IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False)

                With dstContact.Tables(0)
                    ' An unknown ID is raised as an error. mintAgentContactID is assigned only
                    ' after a row is found, so a failed lookup keeps the previous ID, and Catch
                    ' puts the previous code and name back.
                    If .Rows.Count = 0 Then Throw New Exception("Carrier contact not found.")
                    drwContact = .Rows(0)
                End With


                'Establish the contact
                mintAgentContactID = Value

                'Populate the fields
                mstrAgentCode = Nz(drwContact("ContactCode"))
                mstrAgentName = Nz(drwContact("ContactName"))

                txtAgentCode.Text = mstrAgentCode
                txtAgentName.Text = mstrAgentName

                ' Both loads read mintAgentContactID, so they must come after it is assigned.
                Call GetOpenAPTransactions()
                Call GetOpenInvoices()

                'Select the first transaction
                If tflvwTransactions.Items.Count > 0 Then
                    ' PickTransaction is also called explicitly below and resets Populating to
                    ' False. The outer Finally then puts back the value saved on entry.
                    tflvwTransactions.Items(0).Selected = True
                    Call PickTransaction()
                End If

            Catch ex As Exception
                Call ShowErrorMsg(ex, False)
                txtAgentCode.Text = mstrAgentCode
                txtAgentName.Text = mstrAgentName
            Finally
                ' Finally runs on success, on failure and on Exit Property, so the dataset is
                ' always released and the UI refreshed.
                If Not dstContact Is Nothing Then dstContact.Dispose()
                drwContact = Nothing
                Me.Populating = bPopulating
                Call UpdateUI()
            End Try

        End Set
    End Property

#End Region

#Region " Object Action Handlers "

    ''' <summary>
    ''' One-time setup, run from the constructor after InitializeComponent has created every
    ''' control.
    ''' </summary>
    Private Sub InitializeForm()
        Const ksubName As String = "InitializeForm"

		Dim tblBankAccounts As DataTable
		Dim drwBankAccount As DataRow

		Try
			Call TFInitializeForm()

			Call ClearFields(Me.fraAvailableFunds)

			tflvwInvoices.MultiSelect = True

			' Needs tflvwInvoices to already have a context menu. The item reference is kept so
			' that UpdateUI can show "Create Checks" only while invoices are selected.
			mmnuCreateAPTransactions = tflvwInvoices.ContextMenu.MenuItems.Add("Create Checks", AddressOf Me.CreateAPTransactions)

			Call SetupColumnHeaders("tflvwTransactions")
			Call SetupColumnHeaders("tflvwInvoices")

			' The chosen text is sent unchanged as the payment type when saving. UpdateUI matches
			' "Check" to relabel the number field and "Memo" to enable the reason list.
			With cboPaymentType
				.Items.Add("Check")
				.Items.Add("Credit Card")
				.Items.Add("PayPal")
				.Items.Add("Credit Memo")
				.Items.Add("Wire Transfer")
				.Items.Add("Online Payment")
				.Items.Add("ACH Payment")
				.SelectedIndex = 0
			End With

			' Default only. PickTransaction overwrites it with the selected transaction's payment
			' date.
			datPostDate.Value = Today

			With cboCMReasons
				' The blank first entry lets a memo be saved with no reason.
				.Items.Add("")
				.Items.Add("Overpayment")
				.Items.Add("Billed Wrong Customer")
				.Items.Add("Billed Wrong Rate")
				.Items.Add("Collected")
				.Items.Add("Write Off")
				.Items.Add("Legal Aging")
			End With

			'Populate bank accounts 
			tblBankAccounts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")),  _
				IGLCodes).GetBankAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "", "", "", "", True, pobjUser.UserName).Tables(0)

			' A blank item with ID 0 goes first, but only when at least one account exists; ID 0
			' is refused on save. Example: two accounts give three items, and the blank one counts
			' as "not selected".
			cboBankAccount.Items.Clear()
			With tblBankAccounts
				If .Rows.Count > 0 Then
					cboBankAccount.Items.Add(New ComboItem("", 0, ""))
					For Each drwBankAccount In tblBankAccounts.Rows
						cboBankAccount.Items.Add(New ComboItem(drwBankAccount.Item("AccountName"), drwBankAccount.Item("BankAccountID")))
					Next
				End If
			End With
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			' Runs even if the bank account load failed, so the form always starts in browse mode,
			' not adding and not modified.
			Me.Modified = False
			Me.AddNew = False
			Me.Populating = False

			If Not tblBankAccounts Is Nothing Then tblBankAccounts.Dispose() : tblBankAccounts = Nothing
			drwBankAccount = Nothing

			Call UpdateUI()
		End Try

	End Sub


	''' <summary>
	''' Copies the selected invoice rows into a new table and hands them to frmAPCreateTransactions
	''' as "Check" payments for the current agent. Both lists reload only if that dialog returns OK.
	''' </summary>
	Private Sub CreateAPTransactions(ByVal sender As Object, ByVal e As System.EventArgs)
		Const ksubName As String = "CreateAPTransactions"

		Dim frmCreate As frmAPCreateTransactions
		Dim lviInvoice As ListViewItem
		Dim tblInvoices As DataTable
		Dim drwInvoice As DataRow
		Dim drwInvoicesAdd As DataRow
		Dim intCount As Integer

		Try
			If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub

			intCount = 0
			For Each lviInvoice In tflvwInvoices.SelectedItems
				drwInvoice = tflvwInvoices.GetItem(lviInvoice.Tag)

				'Create a table to hold these invoices
				If intCount = 0 Then
					' Clone copies the schema but no rows. All selected rows come from the same
					' list table, so one clone taken on the first pass fits them all.
					tblInvoices = drwInvoice.Table.Clone
				End If

				'Add the invoice to the table
				drwInvoicesAdd = tblInvoices.NewRow
				' A DataRow belongs to a single table, so each invoice is copied by value into a
				' new row rather than added directly.
				drwInvoicesAdd.ItemArray = drwInvoice.ItemArray
				tblInvoices.Rows.Add(drwInvoicesAdd)

				intCount = intCount + 1
			Next

			frmCreate = New frmAPCreateTransactions
			With frmCreate
				.SetInvoiceDataTable("Check", mintAgentContactID, tblInvoices)
				.ReturnForm = Me
				.ShowDialog()

				'Refresh the lists
				If .DialogResult = DialogResult.OK Then
					Call GetOpenAPTransactions()
					Call GetOpenInvoices()
				End If
			End With
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			tblInvoices = Nothing
			Call UpdateUI()
			If Not frmCreate Is Nothing Then frmCreate.Dispose()
			frmCreate = Nothing
		End Try

	End Sub


	''' <summary>
	''' Rebuilds the columns of the named list after clearing it. A name matching neither case
	''' changes nothing.
	''' </summary>
	Private Sub SetupColumnHeaders(ByVal strListView As String)
		Const ksubName As String = "SetupColumnHeaders"

		Select Case strListView
			Case "tflvwTransactions"
				With Me.tflvwTransactions
					.TFClear()
					.TFAddColumn("APTransactionID", "Tran. ID", 80, HorizontalAlignment.Left, "ID")
					.TFAddColumn("PaymentType", "Type", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("PaymentNumber", "Number", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("PaymentDateInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
					.TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("AppliedAmount", "Applied", 80, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("RemainingBalance", "Remaining", 80, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
					.TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
					.TFAddColumn("PRONumber", "PRO #", 100, HorizontalAlignment.Left, "")
					.TFAddColumn("OriginalAPTransactionID", "Orig. Tran.", 80, HorizontalAlignment.Center, "ID")
					.TFAddColumn("CreatedDate", "Entered", 80, HorizontalAlignment.Center, "TFDate")
				End With

			Case "tflvwInvoices"
				With Me.tflvwInvoices
					.TFClear()
					.TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("InvoiceDateInt", "Inv. Date", 80, HorizontalAlignment.Center, "TFDateInt")
					.TFAddColumn("InvoiceAmount", "Inv. Amt.", 100, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("InvoiceBalance", "Balance", 100, HorizontalAlignment.Center, "Currency")
				End With

		End Select

	End Sub


	''' <summary>
	''' Loads the open AP transactions for mintAgentContactID. It runs even when the ID is 0.
	''' </summary>
	Private Sub GetOpenAPTransactions()
		Const ksubName As String = "GetOpenAPTransactions"

		Dim dstTransactions As DataSet

		Try
			dstTransactions = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
				IInvoices).GetOpenAPTransactions(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintAgentContactID, pobjUser.UserName)

			' APTransactionID is the key column. Other methods read an item's Tag back as the
			' transaction ID, for example through CInt(Tag) on save and apply.
			Call Me.tflvwTransactions.SetDataTable(dstTransactions.Tables(0), New String() {"APTransactionID"})
			dstTransactions.Dispose()

		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not dstTransactions Is Nothing Then dstTransactions.Dispose()
		End Try

	End Sub


	Private Sub GetOpenInvoices()
		Const ksubName As String = "GetOpenInvoices"

		Dim dstInvoices As DataSet

		Try
			' Asks for the open "Cost" invoices of the current agent, keyed by InvoiceID.
			dstInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
				IInvoices).GetOpenInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, "Cost", 0, mintAgentContactID, pobjUser.UserName)

			Call Me.tflvwInvoices.SetDataTable(dstInvoices.Tables(0), New String() {"InvoiceID"})

			' Preselecting the first invoice gives Apply Funds and Create Checks a default target.
			If Me.tflvwInvoices.Items.Count > 0 Then
				Me.tflvwInvoices.Items(0).Selected = True
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not dstInvoices Is Nothing Then dstInvoices.Dispose()
			' The selected total is recomputed even after a failed load, so the label always
			' reflects what the list now holds.
			Call DisplaySelectedInvoiceTotals()
		End Try

	End Sub


	Private Sub lnkGetAgentCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAentCode.LinkClicked
		Const ksubName As String = "lnkGetAgentCode_Click"

		Dim frmSearch As frmContactSearch

		Try
			frmSearch = New frmContactSearch
			' The search opens limited to agents and prefilled with whatever code is typed. It is
			' shown modally over the main MDI window and disposed in Finally.
			frmSearch.ContactType = "Agent"
			frmSearch.ContactCode = Me.txtAgentCode.Text
			frmSearch.ReturnForm = Me
			frmSearch.ShowDialog(pfrmMDIMain)
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not frmSearch Is Nothing Then frmSearch.Dispose()
			Call UpdateUI()
		End Try

	End Sub


	''' <summary>
	''' Only edits made since focus arrived count as a change.
	''' </summary>
	Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter
		mbAgentCodeModified = False
	End Sub

	Private Sub txtAgentCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged
		' Text set by code while Populating must not trigger a lookup on Leave.
		If Me.Populating = True Then Exit Sub
		mbAgentCodeModified = True
	End Sub

	''' <summary>
	''' Looks up a typed agent code when focus leaves the box. Blank text clears the agent, and an
	''' unknown code warns, clears and returns focus. Finally clears the flag even on Exit Sub, so a
	''' second Leave or Enter does not query again.
	''' </summary>
	Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
		Const ksubName As String = "txtAgentCode_Leave"

		Dim tblContacts As DataTable

		Try
			If mbAgentCodeModified = True Then
				If Trim(Me.txtAgentCode.Text) = "" Then
					Me.AgentContactID = 0
					Exit Sub
				End If

				tblContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")),  _
					IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Me.txtAgentCode.Text).Tables(0)

				With tblContacts
					If .Rows.Count = 0 Then
						MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

						Me.AgentContactID = 0
						txtAgentCode.Text = ""
						txtAgentName.Text = ""

						Me.txtAgentCode.Focus()
						Exit Sub
					End If

					' The found ContactID goes through the AgentContactID setter, which fetches
					' the contact again by ID and reloads both lists.
					Me.AgentContactID = .Rows(0).Item("ContactID")
				End With
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			mbAgentCodeModified = False
			If Not tblContacts Is Nothing Then tblContacts.Dispose()
		End Try

	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				' The frame is stretched to leave its left margin on both sides. Example: client
				' width 800 and Left 8 give a width of 784.
				Me.fraCustomer.Width = Me.ClientSize.Width - Me.fraCustomer.Left * 2
				' Close sits 8 pixels inside the frame's right edge. Add and Delete take the same
				' Left so the three links line up.
				Me.lnkClose.Left = fraCustomer.Width - 8 - lnkClose.Width

				Me.lnkAddTransaction.Left = lnkClose.Left
				Me.lnkDeleteTransaction.Left = lnkClose.Left

				Me.fraAvailableFunds.Width = fraCustomer.Width
				Me.fraOpenInvoices.Width = fraCustomer.Width

				Me.tflvwTransactions.Width = Me.fraAvailableFunds.Width - 2 * Me.tflvwTransactions.Left

				' The total is right-aligned to the transactions list width, and its caption sits
				' 4 pixels to its left.
				lblInvoicesTotalSelectedData.Left = tflvwTransactions.Width - lblInvoicesTotalSelectedData.Width - 8
				Me.lblInvoicesTotalSelected.Left = lblInvoicesTotalSelectedData.Left - Me.lblInvoicesTotalSelected.Width - 4

				Me.tflvwInvoices.Width = Me.tflvwTransactions.Width

			End If

			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				' The height below the first frame, minus two 5-pixel gaps, is split evenly.
				' Example: client height 600 and Top 100 give 245 for each frame, and the second
				' frame's Top becomes 350.
				Me.fraAvailableFunds.Height = (Me.ClientSize.Height - 5 - 5 - Me.fraAvailableFunds.Top) / 2
				Me.fraOpenInvoices.Height = Me.fraAvailableFunds.Height
				Me.fraOpenInvoices.Top = Me.fraAvailableFunds.Top + Me.fraAvailableFunds.Height + 5
				Me.tflvwTransactions.Height = Me.fraAvailableFunds.Height - 5 - Me.tflvwTransactions.Top

				lblInvoicesTotalSelected.Top = Me.fraOpenInvoices.Height - lblInvoicesTotalSelected.Height - 5
				Me.lblInvoicesTotalSelectedData.Top = Me.lblInvoicesTotalSelected.Top
				Me.tflvwInvoices.Height = Me.lblInvoicesTotalSelected.Top - 5 - Me.tflvwInvoices.Top
			End If
		Catch ex As Exception
			'Ignore resize errors...
		End Try
	End Sub

	Public Overrides Sub UpdateUI()

		Dim frmMain As frmMDIMain
		frmMain = pfrmMDIMain

		' This form uses none of the MDI File commands, so all of them are turned off while it is
		' active.
		frmMain.SetApplicationFunction("File.New", False)
		frmMain.SetApplicationFunction("File.Open", False)
		frmMain.SetApplicationFunction("File.Save", False)
		frmMain.SetApplicationFunction("File.Print", False)
		frmMain.SetApplicationFunction("File.Undo", False)
		frmMain.SetApplicationFunction("File.Delete", False)

		' Payment fields can be edited while adding a transaction or when exactly one transaction
		' is selected.
		Me.cboPaymentType.Enabled = (Me.AddNew Or (Me.tflvwTransactions.SelectedItems.Count = 1))
		Me.txtPaymentNumber.Enabled = (Me.AddNew Or (Me.tflvwTransactions.SelectedItems.Count = 1))
		Me.datPaymentDate.Enabled = (Me.AddNew Or (Me.tflvwTransactions.SelectedItems.Count = 1))
		Me.tfdecPaymentAmount.Enabled = (Me.AddNew Or (Me.tflvwTransactions.SelectedItems.Count = 1))
		' The amount to apply needs an existing selected transaction, so it stays disabled while
		' adding.
		Me.tfdecAmountToApply.Enabled = (tflvwTransactions.SelectedItems.Count = 1)
		Me.cboBankAccount.Enabled = (Me.AddNew Or (Me.tflvwTransactions.SelectedItems.Count = 1))

		' In edit mode the same two links act as Save and Cancel; the click handlers branch on
		' Modified in the same way.
		Me.lnkAddTransaction.Text = IIf(Me.Modified, "Save", "Add")
		Me.lnkDeleteTransaction.Text = IIf(Me.Modified, "Cancel", "Delete")

		Me.lnkAddTransaction.Enabled = (mintAgentContactID <> 0)
		Me.lnkDeleteTransaction.Enabled = (Me.Modified Or (Me.tflvwTransactions.SelectedItems.Count = 1))
		' The transactions list and the invoices frame are locked during an edit, so the selection
		' cannot change under unsaved values.
		tflvwTransactions.Enabled = Not Me.Modified

		' Apply needs a nonzero remaining balance, exactly one transaction and at least one
		' invoice.
		lnkApplyFunds.Enabled = (tfdecRemainingBalance.Value <> 0 And tflvwTransactions.SelectedItems.Count = 1 And tflvwInvoices.SelectedItems.Count <> 0)

		Me.lblPaymentNumber.Text = IIf(Me.cboPaymentType.Text = "Check", "Check #", "Reference #")

		Me.lnkCreateMemo.Enabled = (Me.tfdecRemainingBalance.Value <> 0 And tflvwTransactions.SelectedItems.Count = 1)
		' Any payment type whose text contains "Memo" enables the reason list.
		Me.cboCMReasons.Enabled = InStr(Me.cboPaymentType.Text, "Memo", CompareMethod.Text) > 0

		Me.fraOpenInvoices.Enabled = Not Me.Modified

		If mmnuCreateAPTransactions IsNot Nothing Then
			mmnuCreateAPTransactions.Visible = (tflvwInvoices.SelectedItems.Count > 0)
		End If

		Call MyBase.UpdateUI()

	End Sub'UpdateUI

	Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
		Me.Close()
	End Sub

	''' <summary>
	''' Copies the selected transaction into the edit fields, or clears them when nothing is
	''' selected. Finally always sets Modified and AddNew to False and Populating to False, which is
	''' how Cancel discards pending edits.
	''' </summary>
	Private Sub PickTransaction()
		Const ksubName As String = "PickTransaction"

		Dim drwTransaction As DataRow
		Dim cbiBankAcct As ComboItem

		Try
			Me.Populating = True

			If Me.tflvwTransactions.SelectedItems.Count = 0 Then
				ClearFields(Me.fraAvailableFunds)
				Me.tfdecRemainingBalance.Text = ""
				Me.tfdecAmountToApply.Text = ""
				Exit Sub
			End If

			drwTransaction = tflvwTransactions.GetItem(tflvwTransactions.SelectedItems(0).Tag)

			Me.cboPaymentType.Text = Nz(drwTransaction.Item("PaymentType"))
			Me.txtPaymentNumber.Text = Nz(drwTransaction.Item("PaymentNumber"))
			Me.datPaymentDate.IntValue = drwTransaction.Item("PaymentDateInt")
			Me.tfdecPaymentAmount.Value = Nz(drwTransaction.Item("PaymentAmount"), 0)
			Me.tfdecRemainingBalance.Value = CDec(Nz(drwTransaction.Item("RemainingBalance"), 0))
			' The amount to apply defaults to the full remaining balance. Example: a remaining
			' balance of 120.50 fills 120.50, which the user may lower.
			Me.tfdecAmountToApply.Value = CDec(Nz(drwTransaction.Item("RemainingBalance"), 0))
			' The post date passed to Apply Funds starts as the transaction's own payment date.
			datPostDate.IntValue = Nz(drwTransaction.Item("PaymentDateInt"), Nothing)

			' The bank account is matched by ComboItem ID. If no item matches, this loop leaves
			' the selection as it is.
			For Each cbiBankAcct In cboBankAccount.Items
				If cbiBankAcct.ID = Nz(drwTransaction.Item("BankAccountID"), 0) Then
					cboBankAccount.SelectedItem = cbiBankAcct
					Exit For
				End If
			Next

			drwTransaction = Nothing
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Me.Modified = False
			Me.Populating = False
			Me.AddNew = False
			Call UpdateUI()
		End Try

	End Sub

	Private Sub tflvwTransactions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwTransactions.SelectedIndexChanged
		Call PickTransaction()
	End Sub

	Private Sub lnkAddTransaction_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddTransaction.LinkClicked
		Const ksubName As String = "lnkAddTransaction_LinkClicked"

		Dim intTransactionID As Integer
		Dim decPaymentAmount As Decimal
		Dim strReason As String
		Dim intBankAccountID As Integer

		Try
			' Modified means Save. Otherwise the click enters add mode in the Else branch.
			If Me.Modified Then
				If Me.AddNew Then
					intTransactionID = 0
				Else
					' An existing transaction is saved under the ID held in the selected item's
					' Tag; AddNew sends 0.
					intTransactionID = CInt(Me.tflvwTransactions.SelectedItems(0).Tag)
				End If

				If Me.cboBankAccount.SelectedItem Is Nothing Then
					intBankAccountID = 0
				Else
					intBankAccountID = DirectCast(Me.cboBankAccount.SelectedItem, ComboItem).ID
				End If
				' Both no selection and the blank first item give 0 and stop the save.
				If intBankAccountID = 0 Then
					Throw New Exception("You must select a funding account for this transaction.")
				End If

				' Memo signs are forced whatever was typed. Example: -50 entered as a Credit Memo
				' is saved as 50, and 50 as a Debit Memo is saved as -50. Only memos carry a
				' reason.
				If cboPaymentType.Text = "Debit Memo" Then
					decPaymentAmount = -Math.Abs(Me.tfdecPaymentAmount.Value)
					strReason = Me.cboCMReasons.Text
				ElseIf cboPaymentType.Text = "Credit Memo" Then
					decPaymentAmount = Math.Abs(Me.tfdecPaymentAmount.Value)
					strReason = Me.cboCMReasons.Text
				Else
					decPaymentAmount = Me.tfdecPaymentAmount.Value
					strReason = ""
				End If

				' The service returns the saved transaction's ID, which is used below to find it
				' again in the reloaded list.
				intTransactionID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
					IInvoices).SaveAPTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intTransactionID, mintAgentContactID, _
					0, Me.cboPaymentType.Text, Me.txtPaymentNumber.Text, strReason, CInt(Me.datPaymentDate.IntValue), decPaymentAmount, 0, 0, _
					intBankAccountID, pobjUser.UserName)

				Call GetOpenAPTransactions()

				'Find and select the transaction
				Me.tflvwTransactions.PickItem(CStr(intTransactionID))
				Me.tflvwTransactions.SelectedItems(0).EnsureVisible()
			Else
				' Add mode starts from cleared fields dated today. Setting Modified turns the
				' links into Save and Cancel.
				ClearFields(Me.fraAvailableFunds)
				Me.datPaymentDate.Value = Today
				Me.AddNew = True
				Me.Modified = True
				Call UpdateUI()
				txtPaymentNumber.Focus()
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Call UpdateUI()
		End Try

	End Sub

	Private Sub lnkDeleteTransaction_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteTransaction.LinkClicked
		Const ksubName As String = "lnkDeleteTransaction_LinkClicked"

		Dim intResult As MsgBoxResult
		Dim intOriginalIndex As Integer

		Try
			'Take a look at the modified flag and decide on whether we are in cancel or delete mode
			'Then undo the current operation
			If Me.Modified Then
				' Cancel re-reads the selected row, which throws away the edits and clears
				' Modified and AddNew.
				Call PickTransaction()
			Else

				If Me.tflvwTransactions.SelectedItems.Count <> 1 Then Exit Sub

				' "No" is the default button, so pressing Enter does not delete.
				intResult = MsgBox("Are you sure you want to delete this receipt?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
				intOriginalIndex = tflvwTransactions.SelectedItems(0).Index

				If intResult = MsgBoxResult.No Then Exit Sub

				' A False result from the service leaves the form unchanged.
				If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
					IInvoices).DeleteAPTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.tflvwTransactions.SelectedItems(0).Tag, _
				pobjUser.UserName) = False Then Exit Sub

				' Reassigning the same ID reruns the setter, which clears the fields, reloads both
				' lists and selects the first transaction.
				Me.AgentContactID = mintAgentContactID
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Call UpdateUI()
		End Try

	End Sub

	Private Sub lnkApplyFunds_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkApplyFunds.LinkClicked
		Const ksubName As String = "lnkApplyFunds_LinkClicked"

		Dim intTransactionID As Integer
		Dim aintInvoiceIDs() As Integer
		Dim lviInvoice As ListViewItem
		Dim intCount As Integer
		Dim intLoadInvoiceID As Integer
		Dim frmDetail As frmInvoiceTransactionDetail

		Try
			If Me.tflvwTransactions.SelectedItems.Count <> 1 Then Exit Sub

			If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub
			' Sized to the selection count and filled in selection order. The first element is
			' used later to reselect an invoice.
			ReDim aintInvoiceIDs(tflvwInvoices.SelectedItems.Count - 1)


			If Me.tfdecAmountToApply.Value = 0 Then
				Throw New Exception("Please specify amount of payment to be applied.")
			End If
			' Example: with a remaining balance of 100, an amount of 150 is refused, while 100 or
			' less goes ahead.
			If Me.tfdecAmountToApply.Value > Me.tfdecRemainingBalance.Value Then
				Throw New Exception("Amount to apply must be equal or less than remaining balance.")
			End If

			intTransactionID = CInt(tflvwTransactions.SelectedItems(0).Tag)
			' The transaction's LoadInvoiceID, or 0 when null, is passed through to the apply
			' dialog.
			intLoadInvoiceID = Nz(Me.tflvwTransactions.GetItem(intTransactionID.ToString)("LoadInvoiceID"), 0)

			intCount = 0
			For Each lviInvoice In tflvwInvoices.SelectedItems
                aintInvoiceIDs(intCount) = tflvwInvoices.GetItem(lviInvoice.Tag)("InvoiceID")
                intCount = intCount + 1
			Next

			'***Build the form to receive input 
			frmDetail = New frmInvoiceTransactionDetail

			With frmDetail
				' The dialog receives the cost context, transaction, invoices, amount, post date
				' and load invoice. Both lists are reloaded only when it returns OK.
				.SetApplyContext("Cost", intTransactionID, aintInvoiceIDs, tfdecAmountToApply.Value, _
					datPostDate.Value, intLoadInvoiceID)

				.ReturnForm = Me
				.ShowDialog()
				If .DialogResult = DialogResult.OK Then
					'get the transactions again
					Call GetOpenAPTransactions()
					Call GetOpenInvoices()

					' If the applied transaction is no longer in the reloaded list, the first row
					' is selected instead. With an empty list, PickTransaction is called directly
					' to clear the fields.
					If Me.tflvwTransactions.PickItem(CStr(intTransactionID)) = False Then
						If tflvwTransactions.Items.Count > 0 Then
							Me.tflvwTransactions.Items(0).Selected = True
						Else
							PickTransaction()
						End If
					End If

					' The same fallback applies to the first invoice that was applied.
					If Me.tflvwInvoices.PickItem(CStr(aintInvoiceIDs(0))) = False Then
						If tflvwInvoices.Items.Count > 0 Then
							Me.tflvwInvoices.Items(0).Selected = True
						End If
					End If
				End If
			End With
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Call UpdateUI()
			If Not frmDetail Is Nothing Then frmDetail.Dispose()
			frmDetail = Nothing
		End Try

	End Sub

	''' <summary>
	''' Edits count only when not populating and only for controls directly inside
	''' fraAvailableFunds, so typing an agent code never enters edit mode. A missing ActiveControl
	''' raises an exception, which is ignored.
	''' </summary>
	Public Overrides Sub Modify()
		Try
			If Not Me.Populating Then
				If ActiveControl.Parent Is fraAvailableFunds Then
					MyBase.Modify()
				End If
			End If
		Catch ex As Exception
			'Ignore
		End Try
	End Sub

	''' <summary>
	''' Runs only on the first activation, because mbActivated is set afterward.
	''' </summary>
	Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
		MyBase.OnActivated(e)
		If Not mbActivated Then
			Call txtAgentCode.Focus()
			mbActivated = True
		End If
	End Sub

	Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
		Handles txtPaymentNumber.KeyDown, datPaymentDate.KeyDown, tfdecPaymentAmount.KeyDown, cboPaymentType.KeyDown, _
		txtAgentCode.KeyDown


		' Enter moves focus through the entry order: type, number, date, amount, then the Add/Save
		' link.
		If e.KeyCode = Windows.Forms.Keys.Enter Then
			Select Case sender.name
				Case "txtAgentCode"
					' Leave has not fired yet, so the lookup is run here first. Focus moves on
					' only if an agent was found.
					If mbAgentCodeModified = True Then Call txtAgentCode_Leave(Me.txtAgentCode, New EventArgs())
					If Me.mintAgentContactID <> 0 Then Me.lnkAddTransaction.Focus()

				Case "cboPaymentType"
					Me.txtPaymentNumber.Focus()

				Case "txtPaymentNumber"
					Me.datPaymentDate.Focus()

				Case "datPaymentDate"
					Me.tfdecPaymentAmount.Focus()

				Case "tfdecPaymentAmount"
					Me.lnkAddTransaction.Focus()
			End Select
		End If
	End Sub

	''' <summary>
	''' Splits part of a transaction's remaining balance into a new "Credit Memo" with the same
	''' payment number and date, linked to the source through its APTransactionID. Example: a
	''' remaining balance of 80 and an amount of 30 create a memo of 30.
	''' </summary>
	Private Sub lnkCreateMemo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateMemo.LinkClicked
		Const ksubName As String = "lnkCreateMemo_LinkClicked"

		Dim drwTransaction As DataRow

		Try
			With tflvwTransactions
				If .SelectedItems.Count <> 1 Then Exit Sub
				drwTransaction = .GetItem(.SelectedItems(0).Tag)
			End With

			With drwTransaction
				If Nz(.Item("RemainingBalance"), 0) = 0 Then
					Throw New Exception("There is no remaining balance on the selected payment.")
				End If

				' A nonzero OriginalAPTransactionID marks a transaction that is itself a memo, so
				' it cannot be split again.
				If Nz(.Item("OriginalAPTransactionID"), 0) <> 0 Then
					Throw New Exception("Cannot create a credit memo from another credit memo.")
				End If

				If Me.tfdecAmountToApply.Value <= 0 Then
					Throw New Exception("Please specify amount of payment to be applied.")
				End If
				' The limit is the row's stored balance, not the balance text box.
				If Me.tfdecAmountToApply.Value > Nz(.Item("RemainingBalance"), 0) Then
					Throw New Exception("Amount to apply must be equal or less than remaining balance.")
				End If

				' ID 0 makes this a new record. The source transaction's APTransactionID goes in
				' the argument slot that links it to the original.
				Call CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
					IInvoices).SaveAPTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintAgentContactID, 0, "Credit Memo", Nz(.Item("PaymentNumber")), _
				"", CInt(Nz(.Item("PaymentDateInt"), Nothing)), Me.tfdecAmountToApply.Value, .Item("APTransactionID"), 0, _
				0, pobjUser.UserName)

			End With

			Call GetOpenAPTransactions()
			' The new memo's ID is not returned here, so the first row is selected afterward.
			If Me.tflvwTransactions.Items.Count > 0 Then
				Me.tflvwTransactions.Items(0).Selected = True
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Call UpdateUI()
		End Try

	End Sub

	Private Sub tflvwInvoices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwInvoices.SelectedIndexChanged
		Call DisplaySelectedInvoiceTotals()
	End Sub

	''' <summary>
	''' Sums InvoiceBalance over the selected invoices and shows the result in currency format.
	''' Example: balances of 100 and 25.50 show 125.50, and no selection shows zero.
	''' </summary>
	Private Sub DisplaySelectedInvoiceTotals()
		Const ksubName As String = "DisplaySelectedInvoiceTotals"

		Dim intCount As Integer
		Dim lviInvoice As ListViewItem
		Dim decSelectedAmount As Decimal

		Try
			intCount = 0
			For Each lviInvoice In Me.tflvwInvoices.SelectedItems
				' The Tag is used as the key into the list's table to fetch each selected row.
				decSelectedAmount += tflvwInvoices.GetItem(lviInvoice.Tag).Item("InvoiceBalance")
				intCount = intCount + 1
			Next
			lblInvoicesTotalSelectedData.Text = Format(decSelectedAmount, "Currency")
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		End Try

	End Sub

	Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
		MyBase.OnKeyDown(e)
		' When not editing and not typing in a text box, the Delete key reloads the current agent
		' rather than deleting anything.
		If e.KeyCode = Keys.Delete AndAlso Not Me.Modified AndAlso Not TypeOf Me.ActiveControl Is TextBoxBase Then
			If mintAgentContactID <> 0 Then Me.AgentContactID = mintAgentContactID
		End If
	End Sub

#End Region

End Class
