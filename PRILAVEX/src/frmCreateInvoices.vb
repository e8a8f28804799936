' Lets a user fetch load invoices that are open for closeout, check some of them, and then either
' close them out into an invoice batch or add their loads to a load group. The type string passed
' to the constructor ("Cost" for payables, anything else for receivables) sets the captions and
' which filter values are sent to the server. Bill-to and agent contacts are chosen by typing a
' code, which is resolved when the box is left, or through a search dialog that writes back
' through ContactID. GetLoadInvoicesToCloseout binds the rows returned by the remote IInvoices
' service to the list, checking rows recomputes the counts and total, and lnkCreateInvoices sends
' the checked rows' keys to CreateInvoiceBatch. The Populating flag is raised while code fills
' controls, so the change handlers here ignore those updates.
Option Compare Text

Imports BridaLin
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

Public Class frmCreateInvoices
Inherits frmTFBase

	''' <summary>
	''' These subitem indexes follow the column order built in SetupColumnHeaders: CloseoutAmount is
	''' the twelfth column (index 11), and the two contact ID columns are the last two (16 and 17).
	''' Adding or reordering a column there means updating these values.
	''' </summary>
	Private Const SUBITEM_LOADID As Integer = 2
	Private Const SUBITEM_CLOSEOUTAMOUNT As Integer = 11
	Private Const SUBITEM_INVOICEREPORTKEY As Integer = 15
	Private Const SUBITEM_BILLTOCONTACTID As Integer = 16
	Private Const SUBITEM_AGENTCONTACTID As Integer = 17

	''' <summary>
	''' Checked by OpenLoad before it opens anything, and copied by UpdateUI into the visibility of
	''' the "Open Load" context menu item.
	''' </summary>
	Public CanViewLoad As Boolean
	Public CanCreateARInvoice As Boolean
	Public CanCreateAPInvoice As Boolean

	''' <summary>
	''' Gates the create and load-group links. GetLoadInvoicesToCloseout sets it to True, and it is
	''' cleared once a batch creation call has been attempted, so each fetched list can be submitted
	''' only once.
	''' </summary>
	Private mbCanCreate As Boolean
	Private mintBillToContactID As Integer
	Private mintAgentContactID As Integer
	''' <summary>
	''' Set by lnkGetContactCode_Click just before the contact search dialog opens, so the ContactID
	''' setter knows which contact the returned ID belongs to.
	''' </summary>
	Private mstrContactType As String
	''' <summary>
	''' Raised only by real user edits and checked on Leave, so tabbing through a code box without
	''' typing does not trigger a service lookup.
	''' </summary>
	Private mbBillToCodeModified As Boolean
	Private mbAgentCodeModified As Boolean
	''' <summary>
	''' "Cost" selects payables behaviour and every other value selects receivables. Option Compare
	''' Text makes these comparisons case-insensitive.
	''' </summary>
	Private mstrLoadInvoiceType As String
	Private mmnuOpenLoad As MenuItem
	''' <summary>
	''' Used as a fetch filter and as a caption suffix. AddToLoadGroup borrows this field to receive
	''' the group picked in the search dialog and restores the previous value afterward.
	''' </summary>
	Private mintLoadGroupID As Integer
	Private mintCloseoutFromInvoiceID As Integer

	''' <summary>
	''' The type has to be stored before InitializeForm runs, because InitializeForm picks the
	''' captions and labels from it.
	''' </summary>
	Public Sub New(ByVal strLoadInvoiceType As String)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		mstrLoadInvoiceType = strLoadInvoiceType
		InitializeForm()
	End Sub

	''' <summary>
	''' Read by GetLoadInvoicesToCloseout. AddToLoadGroup zeroes the field before showing the load
	''' group search dialog and treats a nonzero value afterward as the chosen group.
	''' </summary>
	Public Property LoadGroupID() As Integer
		Get
			Return mintLoadGroupID
		End Get
		Set(ByVal Value As Integer)
			mintLoadGroupID = Value
		End Set
	End Property

	Public Property CloseoutFromInvoiceID() As Integer
		Get
			Return mintCloseoutFromInvoiceID
		End Get
		Set(ByVal Value As Integer)
			mintCloseoutFromInvoiceID = Value
		End Set
	End Property

	Public ReadOnly Property LoadInvoiceType() As String
		Get
			Return mstrLoadInvoiceType
		End Get
	End Property

	''' <summary>
	''' Routes an ID returned by a contact search dialog to the bill-to or agent contact, based on
	''' which search link was last clicked. It throws if neither link has been used.
	''' </summary>
	Public WriteOnly Property ContactID() As Integer
		Set(ByVal Value As Integer)
			If mstrContactType = "BillTo" Then
				Modify()
				BillToContactID = Value
			ElseIf mstrContactType = "Agent" Then
				Modify()
				AgentContactID = Value
			Else
				Throw New Exception("Invalid contact type specified.")
			End If
			UpdateUI()
		End Set
	End Property

	Public WriteOnly Property AuditBatchGroupID() As Integer
		Set(ByVal Value As Integer)
			tfdecAuditBatchGroupID.Value = Value
		End Set
	End Property

	''' <summary>
	''' Resolves the ID through the remote IContacts service. If the service returns no row, the
	''' stored ID becomes 0 and both boxes are cleared; otherwise the code and name boxes are filled
	''' from that row. If the lookup throws, the error is shown and the previous ID is kept.
	''' </summary>
	Public Property BillToContactID() As Integer
		Get
			Return mintBillToContactID
		End Get
		Set(ByVal Value As Integer)
			Dim dtblContact As DataTable
			Dim bPopulating As Boolean

			Try
				dtblContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

				' The old Populating value is saved and restored rather than forced to False. This
				' keeps an outer fill in progress, and it stops the code written below from
				' marking the box as user-modified through TextChanged.
				bPopulating = Populating
				Populating = True

				If dtblContact.Rows.Count = 0 Then
					mintBillToContactID = 0
				Else
					mintBillToContactID = Value
				End If

				If mintBillToContactID = 0 Then
					txtBillToCode.Text = ""
					txtBillToName.Text = ""
				Else
					txtBillToCode.Text = CType(dtblContact.Rows(0)("ContactCode"), String)
					txtBillToName.Text = Nz(dtblContact.Rows(0)("ContactName"))
				End If
			Catch ex As Exception
				Call ShowErrorMsg(ex, False)
			Finally
				Populating = bPopulating
				If Not dtblContact Is Nothing Then dtblContact.Dispose()
			End Try
		End Set
	End Property

	''' <summary>
	''' Works like BillToContactID, but for the agent (carrier) contact and its code and name boxes.
	''' </summary>
	Public Property AgentContactID() As Integer
		Get
			Return mintAgentContactID
		End Get
		Set(ByVal Value As Integer)
			Dim dtblContact As DataTable
			Dim bPopulating As Boolean

			Try
				dtblContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

				bPopulating = Populating
				Populating = True

				If dtblContact.Rows.Count = 0 Then
					mintAgentContactID = 0
				Else
					mintAgentContactID = Value
				End If

				If mintAgentContactID = 0 Then
					txtAgentCode.Text = ""
					txtAgentName.Text = ""
				Else
					txtAgentCode.Text = CType(dtblContact.Rows(0)("ContactCode"), String)
					txtAgentName.Text = Nz(dtblContact.Rows(0)("ContactName"))
				End If
			Catch ex As Exception
				Call ShowErrorMsg(ex, False)
			Finally
				Populating = bPopulating
				If Not dtblContact Is Nothing Then dtblContact.Dispose()
			End Try
		End Set
	End Property

	''' <summary>
	''' Only edits made while Populating is off count as typing. Text written by the property
	''' setters is therefore never resolved again on Leave.
	''' </summary>
	Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged, txtAgentCode.TextChanged
		If Not Populating Then
			If sender Is txtBillToCode Then
				mbBillToCodeModified = True
			ElseIf sender Is txtAgentCode Then
				mbAgentCodeModified = True
			End If
		End If
	End Sub

	''' <summary>
	''' Each visit to a code box starts unmodified, so Leave acts only on text typed during this
	''' visit.
	''' </summary>
	Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter, txtAgentCode.Enter
		If sender Is txtBillToCode Then
			mbBillToCodeModified = False
		ElseIf sender Is txtAgentCode Then
			mbAgentCodeModified = False
		End If
	End Sub

	''' <summary>
	''' When the user typed in a code box, this resolves the code. A blank box clears the contact
	''' through the property setter with ID 0. An unknown code shows a message, clears both boxes
	''' and puts focus back. A known code is applied by ID through the property, which reloads the
	''' name. This lookup is by code and uses SearchContextSubscriberID, while the setters look up
	''' by ID with SubscriberID.
	''' </summary>
	Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave, txtAgentCode.Leave
		Dim dtblContact As DataTable
		Dim tfTextBoxToSearch As TextBox
		Dim tfTextBoxToClear As TextBox
		Dim bCodeModified As Boolean

		Try
			If sender Is txtBillToCode Then
				tfTextBoxToSearch = txtBillToCode
				tfTextBoxToClear = txtBillToName
				bCodeModified = mbBillToCodeModified
			ElseIf sender Is txtAgentCode Then
				tfTextBoxToSearch = txtAgentCode
				tfTextBoxToClear = txtAgentName
				bCodeModified = mbAgentCodeModified
			Else
				Exit Sub
			End If

			If bCodeModified Then
				If Trim(tfTextBoxToSearch.Text) = "" Then
					If sender Is txtBillToCode Then
						BillToContactID = 0
					ElseIf sender Is txtAgentCode Then
						AgentContactID = 0
					End If
				Else
					dtblContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, tfTextBoxToSearch.Text).Tables(0)
					If dtblContact.Rows.Count = 0 Then
						MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
						If sender Is txtBillToCode Then
							mintBillToContactID = 0
						ElseIf sender Is txtAgentCode Then
							mintAgentContactID = 0
						End If
						tfTextBoxToSearch.Text = ""
						tfTextBoxToClear.Text = ""
						tfTextBoxToSearch.Focus()
					Else
						If sender Is txtBillToCode Then
							BillToContactID = CInt(dtblContact.Rows(0)("ContactID"))
						ElseIf sender Is txtAgentCode Then
							AgentContactID = CInt(dtblContact.Rows(0)("ContactID"))
						End If
					End If
				End If
			End If
		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
		Finally
			mbBillToCodeModified = False
			mbAgentCodeModified = False
			tfTextBoxToSearch = Nothing
			tfTextBoxToClear = Nothing
			If Not dtblContact Is Nothing Then dtblContact.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Uses the first selected row, not the checked rows. The row's Tag is the key that GetItem
	''' uses to find the data row holding LoadID.
	''' </summary>
	Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim intLoadID As Integer
		Dim frmLoadToView As frmLoad
		Dim bErrCreatingForm As Boolean

		Try
			bErrCreatingForm = False

			If Not CanViewLoad Then Exit Sub

			If tflvwResults.SelectedItems.Count = 0 Then Exit Sub
			intLoadID = CInt(tflvwResults.GetItem(tflvwResults.SelectedItems.Item(0).Tag)("LoadID"))

			frmLoadToView = New frmLoad
			frmLoadToView.MdiParent = pfrmMDIMain
			frmLoadToView.LoadID = intLoadID
			frmLoadToView.Show()
		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
			bErrCreatingForm = True
		Finally
			' The form is disposed only when creating or showing it threw. After a successful
			' Show, the MDI parent hosts it.
			If bErrCreatingForm Then
				If Not frmLoadToView Is Nothing Then frmLoadToView.Dispose()
			End If
		End Try
	End Sub

	''' <summary>
	''' Clears the PRO date filters and defaults the invoice date to today, then sets the window and
	''' label captions for payables or receivables.
	''' </summary>
	Private Sub InitializeForm()
		Call MyBase.TFInitializeForm()
		mbCanCreate = True

		datInvoiceDate.Value = Today
		datPRODateFrom.Value = Nothing
		datPRODateTo.Value = Nothing

		If mstrLoadInvoiceType = "Cost" Then
			Me.Text = "Close Out Payables"
			lblInvoiceDate.Text = "Closeout Date:"
			lblFirstInvoiceNumber.Text = "First Ref #:"
			lblTotalAmount.Text = "Total A/P"
		Else
			Me.Text = "Close Out Receivables/Create Invoices"
			lblInvoiceDate.Text = "Invoice Date:"
			lblFirstInvoiceNumber.Text = "First Invoice #:"
			lblTotalAmount.Text = "Total A/R"
		End If

		' Keeps a reference to the menu item so UpdateUI can show or hide it according to
		' CanViewLoad.
		mmnuOpenLoad = tflvwResults.ContextMenu.MenuItems.Add("Open Load", New EventHandler(AddressOf OpenLoad))

		lnkAddToLoadGroup.ContextMenu = New ContextMenu
		' Both items share one handler, and AddToLoadGroup branches on the item's text "New".
		' Renaming that item would send it down the "Existing" path.
		lnkAddToLoadGroup.ContextMenu.MenuItems.Add("New", New EventHandler(AddressOf AddToLoadGroup))
		lnkAddToLoadGroup.ContextMenu.MenuItems.Add("Existing", New EventHandler(AddressOf AddToLoadGroup))

		Call SetupColumnHeaders()
		' With the list still empty, this sets every count to zero and the total to a zero
		' currency value.
		UpdateTotals()
	End Sub

	''' <summary>
	''' Rebuilds the columns from scratch each time. The three zero-width columns at the end carry
	''' keys that the totals code reads through the SUBITEM_ constants rather than showing them.
	''' </summary>
	Private Sub SetupColumnHeaders()
		With tflvwResults
			.TFClear()
			.CheckedColumnName = "IsChecked"
			.TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Left)
			.TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
			.TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Center, "ID")
			.TFAddColumn("LoadTypeDescription", "Load Type", 80, HorizontalAlignment.Center)
			.TFAddColumn("LoadStatusDescription", "Load Status", 80, HorizontalAlignment.Center)
			.TFAddColumn("BillToContactCodeName", "Bill To", 120, HorizontalAlignment.Left)
			.TFAddColumn("AgentContactCodeName", "Carrier", 120, HorizontalAlignment.Left)
			.TFAddColumn("BOLNumber", "BOL #", 80, HorizontalAlignment.Left)
			.TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("ChargeAmount", "Open Chgs", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("AdjustmentAmount", "Open Adj", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("CloseoutAmount", "Open Total", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("InvoiceStatus", "Status", 100, HorizontalAlignment.Center)
			.TFAddColumn("MethodOfPayment", "Payment", 80, HorizontalAlignment.Center)
			.TFAddColumn("PaymentTerms", "Terms", 60, HorizontalAlignment.Center)
			.TFAddColumn("InvoiceReportKey", "InvoiceReportKey", 0, HorizontalAlignment.Center)
			.TFAddColumn("BillToContactID", "BillToContactID", 0, HorizontalAlignment.Center)
			.TFAddColumn("AgentContactID", "AgentContactID", 0, HorizontalAlignment.Center)
		End With
	End Sub
	''' <summary>
	''' Stretches the frames and the list to the client width and stacks the list, the select links,
	''' the totals panel and the cancel link from top to bottom, each in its own dimension only when
	''' the form is at least its minimum size. For example, with a results frame 400 high, the list
	''' at top 20, a totals panel 40 high and links 15 high, the list height is 400-20-8-40-8-15-8 =
	''' 301.
	''' </summary>
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				fraCreateOptions.Width = ClientSize.Width - fraCreateOptions.Left * 2
				lnkGetLoadInvoices.Left = fraCreateOptions.Width - 10 - lnkGetLoadInvoices.Width
				lnkCreateInvoices.Left = lnkGetLoadInvoices.Left
				fraLoadInvoiceFilters.Width = fraCreateOptions.Width
				fraResults.Width = fraCreateOptions.Width
				tflvwResults.Width = fraResults.Width - tflvwResults.Left * 2
				panTotals.Width = tflvwResults.Width
				lnkCancel.Left = ClientSize.Width - 10 - lnkCancel.Width
			End If
			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraResults.Height = ClientSize.Height - fraResults.Top - 8
				tflvwResults.Height = fraResults.Height - tflvwResults.Top - 8 - panTotals.Height - 8 - lnkSelectAll.Height - 8
				lnkSelectAll.Top = tflvwResults.Top + tflvwResults.Height + 8
				lnkDeselectAll.Top = lnkSelectAll.Top
				lnkAddToLoadGroup.Top = lnkSelectAll.Top
				panTotals.Top = lnkSelectAll.Top + lnkSelectAll.Height + 8
				lnkCancel.Top = ClientSize.Height - 10 - lnkCancel.Height
			End If
		Catch
		End Try
	End Sub

	''' <summary>
	''' Populating is raised so that ItemCheck does not recompute once for every row. The finally
	''' block then clears it and recomputes the totals once from CheckedItems.
	''' </summary>
	Private Sub lnkSelectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
		Dim intItem As Integer
		Try
			Populating = True

			With tflvwResults
				For intItem = 0 To .Items.Count - 1
					.Items.Item(intItem).Checked = True
				Next intItem
			End With
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
			Populating = False
			UpdateTotals()
		End Try
	End Sub

	Private Sub lnkDeselectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
		Dim intItem As Integer
		Try
			Populating = True

			With tflvwResults
				For intItem = 0 To .Items.Count - 1
					.Items.Item(intItem).Checked = False
				Next intItem
			End With
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
			Populating = False
			UpdateTotals()
		End Try
	End Sub

	''' <summary>
	''' Recomputes the figures from the currently checked rows. The load-invoice count is the number
	''' of rows. When grouping by bill-to/agent, the invoice count is the number of distinct
	''' "billto\agent" keys; otherwise it is one per row. For example, rows keyed 5\9, 5\9 and 6\9
	''' give 3 load invoices and 2 invoices.
	''' </summary>
	Private Sub UpdateTotals()
		Dim lviItem As ListViewItem
		Dim decTotalInvoices As Decimal
		Dim decTotalLoadInvoices As Decimal
		Dim decTotalAmount As Decimal
		Dim colBillToAgents As Collection
		Dim strKey As String

		Try
			decTotalInvoices = 0
			decTotalLoadInvoices = 0
			decTotalAmount = 0

			colBillToAgents = New Collection

			For Each lviItem In tflvwResults.CheckedItems
				decTotalLoadInvoices += 1

				Try
					strKey = lviItem.SubItems(SUBITEM_BILLTOCONTACTID).Text & "\" & lviItem.SubItems(SUBITEM_AGENTCONTACTID).Text
					' Collection.Add throws on a key that already exists, and the empty Catch
					' swallows it. The collection therefore ends up holding one entry per distinct
					' pair.
					colBillToAgents.Add(strKey, strKey)
				Catch
				End Try

				decTotalAmount += CType(lviItem.SubItems(SUBITEM_CLOSEOUTAMOUNT).Text, Decimal)
			Next lviItem

			If optGroupByBillToAgent.Checked Then
				decTotalInvoices = colBillToAgents.Count
			Else
				decTotalInvoices = decTotalLoadInvoices
			End If

			tfdecTotalLoadInvoices.Value = decTotalLoadInvoices
			tfdecTotalInvoices.Value = decTotalInvoices
			txtTotalAmount.Text = Format(decTotalAmount, "Currency")

		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
		Finally
			lviItem = Nothing
			colBillToAgents = Nothing
		End Try
	End Sub

	''' <summary>
	''' ItemCheck fires before the item's check state changes, so CheckedItems still shows the old
	''' state. The changing row is counted from e.NewValue, and the loop skips e.Index. For example,
	''' with rows 0 and 1 checked, checking row 2 gives 3, and unchecking row 1 gives 1.
	''' </summary>
	Private Sub tflvwResults_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwResults.ItemCheck
		Dim lviItem As ListViewItem
		Dim decTotalInvoices As Decimal
		Dim decTotalLoadInvoices As Decimal
		Dim decTotalAmount As Decimal
		Dim colBillToAgents As Collection
		Dim strKey As String

		Try
			' Code that checks rows in bulk recalculates through UpdateTotals afterward, so
			' per-row work is skipped here.
			If Populating Then Exit Sub

			decTotalInvoices = 0
			decTotalLoadInvoices = 0
			decTotalAmount = 0
			colBillToAgents = New Collection

			If e.NewValue = CheckState.Checked Then
				lviItem = tflvwResults.Items.Item(e.Index)
				decTotalLoadInvoices += 1

				Try
					strKey = lviItem.SubItems(SUBITEM_BILLTOCONTACTID).Text & "\" & lviItem.SubItems(SUBITEM_AGENTCONTACTID).Text
					colBillToAgents.Add(strKey, strKey)
				Catch ex As System.Exception
					'do nothing with duplicate keys
				End Try

				decTotalAmount += CDec(lviItem.SubItems(SUBITEM_CLOSEOUTAMOUNT).Text)
			End If

			For Each lviItem In tflvwResults.CheckedItems
				If lviItem.Index <> e.Index Then
					decTotalLoadInvoices += 1

					Try
						strKey = lviItem.SubItems(SUBITEM_BILLTOCONTACTID).Text & "\" & lviItem.SubItems(SUBITEM_AGENTCONTACTID).Text
						colBillToAgents.Add(strKey, strKey)
					Catch
					End Try

					decTotalAmount += CDec(lviItem.SubItems(SUBITEM_CLOSEOUTAMOUNT).Text)
				End If
			Next lviItem

			If optGroupByBillToAgent.Checked Then
				decTotalInvoices = colBillToAgents.Count
			Else
				decTotalInvoices = decTotalLoadInvoices
			End If

			tfdecTotalLoadInvoices.Value = decTotalLoadInvoices
			tfdecTotalInvoices.Value = decTotalInvoices
			txtTotalAmount.Text = Format(decTotalAmount, "Currency")
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			lviItem = Nothing
			colBillToAgents = Nothing
		End Try
	End Sub

	''' <summary>
	''' The branch uses the late-bound sender.name. The dialog is seeded with the current code and
	''' given this form as ReturnForm, and the recorded type lets ContactID route the result to the
	''' right contact.
	''' </summary>
	Private Sub lnkGetContactCode_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked
		Dim frmThisContact As frmContactSearch

		Try
			frmThisContact = New frmContactSearch
			If sender.name = "lnkGetBillToCode" Then
				mstrContactType = "BillTo"
				frmThisContact.ContactType = "BillTo"
				frmThisContact.ContactCode = txtBillToCode.Text
			ElseIf sender.name = "lnkGetAgentCode" Then
				mstrContactType = "Agent"
				frmThisContact.ContactType = "Agent"
				frmThisContact.ContactCode = txtAgentCode.Text
			Else
				Exit Sub
			End If

			frmThisContact.ReturnForm = Me
			frmThisContact.ShowDialog(pfrmMDIMain)
		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
		Finally
			' The modal dialog has returned by this point, so it can be disposed. UpdateUI then
			' refreshes the links.
			If Not frmThisContact Is Nothing Then frmThisContact.Dispose()
			UpdateUI()
		End Try
	End Sub

	''' <summary>
	''' Public so that callers can set filters such as LoadGroupID or CloseoutFromInvoiceID first
	''' and then load the list. It also rebuilds the caption, and when both are set, the invoice ID
	''' takes precedence over the load group.
	''' </summary>
	Public Sub GetLoadInvoicesToCloseout()
		Dim dswResults As DataSet
		Dim bARClosedOutAPIndicator As Boolean
		Dim bAllInvoices As Boolean
		Dim intOffsetHours As Integer
		Dim intInvoiceApprovalStatusID As Integer
		Dim inyInvoiceStatusID As Integer

		Try
			Cursor.Current = Cursors.WaitCursor

			If mstrLoadInvoiceType = "Cost" Then
				Text = "Close Out Payables"
				If mintCloseoutFromInvoiceID <> 0 Then
					Text = Text & " for Invoice ID " & mintCloseoutFromInvoiceID.ToString()
				ElseIf mintLoadGroupID <> 0 Then
					Text = Text & " for Load Group " & mintLoadGroupID.ToString()
				End If
			Else
				Text = "Close Out Receivables/Create Invoices"
				If mintCloseoutFromInvoiceID <> 0 Then
					Text = Text & " for InvoiceID " & mintCloseoutFromInvoiceID.ToString()
				ElseIf mintLoadGroupID <> 0 Then
					Text = Text & " for Load Group " & mintLoadGroupID.ToString()
				End If
			End If

			intOffsetHours = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)

			intInvoiceApprovalStatusID = 0

			' Payables send indicator False and "all invoices" True, plus approval status 1 when
			' "approved only" is checked. Receivables send indicator True, "all invoices" False
			' and approval status 0.
			If mstrLoadInvoiceType = "Cost" Then
				bARClosedOutAPIndicator = False
				bAllInvoices = True
				If chkApprovedOnly.Checked Then
					intInvoiceApprovalStatusID = 1
				End If
			Else
				bARClosedOutAPIndicator = True
				bAllInvoices = False
			End If

			' When the box is unchecked, the status stays at its default of 0.
			If chkDeliveredOnly.Checked Then
				inyInvoiceStatusID = 4
			End If

			dswResults = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetLoadInvoicesToCloseout(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintBillToContactID, mintAgentContactID, datPRODateFrom.IntValue, datPRODateTo.IntValue, bARClosedOutAPIndicator, bAllInvoices, intInvoiceApprovalStatusID, inyInvoiceStatusID, tfdecAuditBatchGroupID.Value, mintLoadGroupID, tfdecLoadID.Value, mintCloseoutFromInvoiceID, pobjUser.UserName)

			' Raised before the columns are rebuilt and the rows bound, so ItemCheck ignores check
			' states applied while binding. It is cleared in the finally block after UpdateUI.
			Populating = True

			SetupColumnHeaders()
			' A fresh fetch re-enables creation after an earlier batch call disabled it.
			mbCanCreate = True

			' Rows are keyed by LoadInvoiceID. That key becomes each item's Tag, which
			' lnkCreateInvoices sends to the server.
			tflvwResults.SetDataTable(dswResults.Tables(0), "LoadInvoiceID")

			UpdateTotals()
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Cursor.Current = Cursors.Default
			UpdateUI()
			Populating = False
		End Try
	End Sub

	Private Sub lnkGetLoadInvoices_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetLoadInvoices.LinkClicked
		Call GetLoadInvoicesToCloseout()
	End Sub

	''' <summary>
	''' Must not run before InitializeForm has created mmnuOpenLoad. The first-number note says
	''' "(required)" only for receivables grouped by bill-to/agent, which matches the one case where
	''' lnkCreateInvoices rejects a blank first invoice number.
	''' </summary>
	Public Overrides Sub UpdateUI()
		lnkCreateInvoices.Enabled = mbCanCreate
		lnkAddToLoadGroup.Enabled = mbCanCreate
		mmnuOpenLoad.Visible = CanViewLoad

		If mstrLoadInvoiceType = "Cost" Then
			If optGroupByLoadInvoice.Checked Then
				lblFirstInvoiceNumberNote.Text = "(leave blank to use PRO#)"
			Else
				lblFirstInvoiceNumberNote.Text = "(optional)"
			End If
		Else
			If optGroupByLoadInvoice.Checked Then
				lblFirstInvoiceNumberNote.Text = "(leave blank to use PRO#)"
			Else
				lblFirstInvoiceNumberNote.Text = "(required)"
			End If
		End If

		chkApprovedOnly.Enabled = (mstrLoadInvoiceType = "Cost")

		' The cancel link is shown only when the form was opened with a ReturnForm, where a
		' DialogResult is meaningful.
		lnkCancel.Visible = (ReturnForm IsNot Nothing)

		Call MyBase.UpdateUI()
	End Sub

	''' <summary>
	''' Validates the selection, sends the keys of the checked rows to CreateInvoiceBatch, and then
	''' opens either the single invoice created or the whole batch.
	''' </summary>
	Private Sub lnkCreateInvoices_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateInvoices.LinkClicked
		Dim objInvoice As frmTFBase
		Dim intInvoiceBatchID As Integer
		Dim lviItem As ListViewItem
		Dim bInvoiceCreated As Boolean
		Dim colLoads As Collection
		Dim intLoad As Integer
		Dim intLoads() As Integer
		Dim bErrorOccured As Boolean
		Dim bCanceled As Boolean
		Dim dswInvoices As DataSet
		Dim intInvoiceErrors As Integer
		Dim intInvoices As Integer
		Dim intFirstInvoiceID As Integer
		Dim strFirstInvoiceType As String

		colLoads = New Collection

		Try
			bErrorOccured = False
			bInvoiceCreated = False
			bCanceled = False

			If tflvwResults.CheckedItems.Count = 0 Then
				Throw New Exception("Please select freight bill(s) to be closed out.")
			ElseIf (optGroupByBillToAgent.Checked And Trim(txtFirstInvoiceNumber.Text) = "") Then
				If mstrLoadInvoiceType <> "Cost" Then Throw New Exception("Please enter a valid first invoice number for the invoices that will be created.")
			ElseIf optGroupByLoadInvoice.Checked Then
				For Each lviItem In tflvwResults.CheckedItems
					If Trim(Nz(tflvwResults.GetItem(lviItem.Tag)("PRONumber"))) = "" Then Throw New Exception("At least one of the freight bills you've selected to an create invoice for has a blank PRO number.")
				Next lviItem
			End If

			Cursor.Current = Cursors.WaitCursor

			If datInvoiceDate.Value = Nothing Then Throw New Exception("Please specify an invoice date.")

			For Each lviItem In tflvwResults.CheckedItems
				colLoads.Add(lviItem.Tag)
			Next lviItem

			' VB Collections are 1-based, so item n goes to array slot n-1. For example, 3 checked
			' rows fill intLoads(0) through intLoads(2).
			ReDim intLoads(colLoads.Count - 1)
			For intLoad = 1 To colLoads.Count
				intLoads(intLoad - 1) = CInt(colLoads.Item(intLoad))
			Next intLoad

			' Set before the service call so the finally block disables creation even if the call,
			' or reading its result, throws.
			bInvoiceCreated = True

			dswInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mstrLoadInvoiceType, datInvoiceDate.IntValue, intLoads, optGroupByBillToAgent.Checked, txtFirstInvoiceNumber.Text, pobjUser.UserName)

			If dswInvoices.Tables(0).Rows.Count = 0 Then
				Throw New Exception("Unable to retrieve results for invoice batch creation attempt.")
			Else
				' The first result row carries the batch ID together with the error count, the
				' invoice count and the first invoice's ID and type, which are read below.
				intInvoiceBatchID = Nz(dswInvoices.Tables(0).Rows(0)("InvoiceBatchID"), 0)
			End If

			If intInvoiceBatchID = 0 Then
				Throw New Exception("An error occurred generating the invoice batch.")
			End If

			intInvoiceErrors = Nz(dswInvoices.Tables(0).Rows(0)("Errors"), 0)
			intInvoices = Nz(dswInvoices.Tables(0).Rows(0)("Invoices"), 0)
			intFirstInvoiceID = Nz(dswInvoices.Tables(0).Rows(0)("FirstInvoiceID"), 0)
			strFirstInvoiceType = Nz(dswInvoices.Tables(0).Rows(0)("FirstInvoiceType"), 0)

			' Exactly one invoice with no errors opens that invoice directly. Any other outcome,
			' including errors or several invoices, opens the batch form instead.
			If intInvoiceErrors = 0 And intInvoices = 1 Then
				'only one invoice created in the batch without errors, automatically open invoice screen for that invoice
				If intFirstInvoiceID = 0 Then Throw New Exception("Could not determine first invoice created in batch " & intInvoiceBatchID)

				objInvoice = New frmInvoice(strFirstInvoiceType)
				CType(objInvoice, frmInvoice).InvoiceID = intFirstInvoiceID
				objInvoice.MdiParent = pfrmMDIMain
				objInvoice.Show()
				If ReturnForm Is Nothing Then objInvoice.Focus()
			Else
				objInvoice = New frmInvoiceBatch
				CType(objInvoice, frmInvoiceBatch).InvoiceBatchID = intInvoiceBatchID
				objInvoice.MdiParent = pfrmMDIMain
				objInvoice.Show()
				If ReturnForm Is Nothing Then objInvoice.Focus()

				mbCanCreate = False
			End If

			' When the form is used as a dialog, setting DialogResult closes it with OK after
			' Modified has been cleared.
			If Not ReturnForm Is Nothing Then
				Modified = False
				Me.DialogResult = DialogResult.OK
			End If
		Catch ex As Exception
			bErrorOccured = True
			Call ShowErrorMsg(ex, False)
		Finally
			lviItem = Nothing
			Cursor.Current = Cursors.Default

			If bInvoiceCreated Then mbCanCreate = False

			If bErrorOccured Then
				' Only a form created during a failed run is disposed. A form shown successfully
				' stays open.
				If Not objInvoice Is Nothing Then objInvoice.Dispose()
			End If

			If Not bCanceled Then UpdateUI()
		End Try
	End Sub

	''' <summary>
	''' Switching the grouping changes the invoice count, so the totals are recomputed unless code
	''' is filling the form.
	''' </summary>
	Private Sub optGroupBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGroupByBillToAgent.CheckedChanged, optGroupByLoadInvoice.CheckedChanged
		If Not Populating Then Call UpdateTotals()
	End Sub

	''' <summary>
	''' Opens the audit batch group search, using the chosen bill-to contact as a filter when one is
	''' set and this form as its ReturnForm.
	''' </summary>
	Private Sub lnkGetAuditBatchGroup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAuditBatchGroup.LinkClicked
		Dim frmThisSearch As frmSearchAuditBatchGroups

		Try
			frmThisSearch = New frmSearchAuditBatchGroups
			If mintBillToContactID <> 0 Then frmThisSearch.BillToContactID = mintBillToContactID
			frmThisSearch.ReturnForm = Me
			frmThisSearch.ShowDialog(pfrmMDIMain)
		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not frmThisSearch Is Nothing Then frmThisSearch.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkAddToLoadGroup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddToLoadGroup.LinkClicked
		' Shows the "New"/"Existing" menu at the centre of the link.
		lnkAddToLoadGroup.ContextMenu.Show(lnkAddToLoadGroup, New Point(CInt(lnkAddToLoadGroup.Width / 2), CInt(lnkAddToLoadGroup.Height / 2)))
	End Sub

	''' <summary>
	''' Adds the LoadID of each checked row, not the row key, either to a new load group named
	''' through an input box or to an existing group picked in a search dialog. It then shows that
	''' group in an open frmLoadGroup if one matches, or in a new one.
	''' </summary>
	Private Sub AddToLoadGroup(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim frmThisLoadGroupSearch As frmLoadGroupSearch
		Dim lviItem As ListViewItem
		Dim intLoadArray() As Integer
		Dim intLoadArrayIndex As Integer
		Dim drowLoadInvoice As DataRow
		Dim frmThisLoadGroup As frmLoadGroup
		Dim objILoads As ILoads
		Dim strLoadGroupDescription As String
		Dim intCurrentLoadGroupID As Integer
		Dim bFormFound As Boolean
		Dim objForm As Form

		Try
			intCurrentLoadGroupID = mintLoadGroupID

			If tflvwResults.CheckedItems.Count = 0 Then
				Throw New Exception("Please select at least one load to add to a load group.")
			End If

			ReDim intLoadArray(tflvwResults.CheckedItems.Count - 1)

			intLoadArrayIndex = 0
			For Each lviItem In tflvwResults.CheckedItems
				drowLoadInvoice = tflvwResults.GetItem(lviItem.Tag)
				intLoadArray(intLoadArrayIndex) = CInt(drowLoadInvoice("LoadID"))
				intLoadArrayIndex = intLoadArrayIndex + 1
			Next lviItem

			objILoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)

			If CType(sender, MenuItem).Text = "New" Then
				strLoadGroupDescription = "A/P Closeout - " & Today.ToShortDateString
				' InputBox returns an empty string when it is cancelled or cleared, and that
				' aborts the action. Exit Sub still runs the finally block, which restores the
				' group ID.
				strLoadGroupDescription = InputBox("Please enter a description for the load group:", pstrMsgBoxTitle, strLoadGroupDescription)
				If strLoadGroupDescription = "" Then Exit Sub

				mintLoadGroupID = objILoads.CreateLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strLoadGroupDescription, intLoadArray, pobjUser.UserName)
			Else
				' Zeroed so that a nonzero value after the dialog closes can be taken as the group
				' the user picked.
				mintLoadGroupID = 0

				frmThisLoadGroupSearch = New frmLoadGroupSearch
				frmThisLoadGroupSearch.ReturnForm = Me
				frmThisLoadGroupSearch.ShowDialog(pfrmMDIMain)

				If mintLoadGroupID = 0 Then Exit Sub

				If Not objILoads.AddLoadsToLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadGroupID, intLoadArray, "Added to Group", True, "", pobjUser.UserName) Then
					Throw New Exception("Add to load group failed for an undetermined reason.")
				End If
			End If

			bFormFound = False
			' An already open load group form showing the same group is reused, so the group does
			' not appear twice.
			For Each objForm In basFormUtilities.Forms
				If objForm.Name = "frmLoadGroup" Then
					frmThisLoadGroup = CType(objForm, frmLoadGroup)
					If frmThisLoadGroup.LoadGroupID = mintLoadGroupID Then
						bFormFound = True
						Exit For
					End If
				End If
			Next

			'open load group form so we can see the newly updated group
			If Not bFormFound Then
				frmThisLoadGroup = New frmLoadGroup
				frmThisLoadGroup.MdiParent = pfrmMDIMain
			End If

			frmThisLoadGroup.LoadGroupID = mintLoadGroupID
			frmThisLoadGroup.Show()
			frmThisLoadGroup.Focus()
		Catch ex As System.Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not frmThisLoadGroupSearch Is Nothing Then frmThisLoadGroupSearch.Dispose()
			drowLoadInvoice = Nothing
			frmThisLoadGroup = Nothing
			objILoads = Nothing
			' Restores the fetch filter that was replaced while the group was chosen, so the next
			' fetch still uses the original load group.
			mintLoadGroupID = intCurrentLoadGroupID
		End Try
	End Sub

	''' <summary>
	''' Clears Modified before closing with Cancel.
	''' </summary>
	Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Modified = False
		DialogResult = DialogResult.Cancel
	End Sub
End Class
