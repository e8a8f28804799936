' Lets the user pick a bill-to contact and a created-to date, fetch the audits that can be batched
' into a checkable results list, and turn the checked audits into an audit batch group through the
' remote IAudits service. The bill-to contact is set either by typing a code, which is validated
' when the box loses focus, or through the contact search dialog via ContactID; both paths end in
' BillToContactID, which resolves the ID to code and name. Checking rows recomputes the totals for
' audits, distinct carriers and pay amount. The Populating flag keeps handlers quiet during bulk
' changes. mbCanCreate gates the create link: each search turns it on, and any creation attempt
' turns it off.
Option Compare Text
Imports BridaLin
Public Class frmCreateAuditBatches
    Inherits frmTFBase
    ''' <summary>
    ''' UpdateTotals and the ItemCheck handler read subitems at these positions; they must stay in
    ''' step with SetupColumnHeaders, which adds Carrier fourth (index 3) and Amount fifth (index
    ''' 4).
    ''' </summary>
    Private Const SUBITEM_AGENTCONTACTCODE As Integer = 3
    Private Const SUBITEM_PAYAMOUNT As Integer = 4

    ''' <summary>
    ''' Drives lnkCreateBatches.Enabled through UpdateUI; true after initialisation and after each
    ''' search, false once a batch group creation has been attempted.
    ''' </summary>
    Private mbCanCreate As Boolean
    ''' <summary>
    ''' Bill-to contact currently shown in the parameters; 0 means none, and searching refuses to
    ''' run in that case.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Bill-to ID captured when the last search ran; creation uses this one, so editing the bill-to
    ''' box after a search does not change the contact the listed audits are batched for.
    ''' </summary>
    Private mintResultsBillToContactID As Integer
    ''' <summary>
    ''' Set to "BillTo" by the search link before the dialog opens; the ContactID setter rejects any
    ''' other value.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' True only when the user has typed in the bill-to box since entering it, so Leave revalidates
    ''' only real edits.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    Private mmnuOpenAudit As MenuItem

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs after InitializeComponent because it touches the results list, its context menu and
        ' the date control.
        InitializeForm()
    End Sub

#Region "Public Interface"
    ''' <summary>
    ''' Applies a contact ID only while mstrContactType is "BillTo" and otherwise throws; Modify()
    ''' is called before the value goes through BillToContactID, and UpdateUI then refreshes the
    ''' create link.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            If mstrContactType = "BillTo" Then
                Modify()
                Me.BillToContactID = Value
            Else
                Throw New Exception("Invalid contact type specified.")
            End If
            UpdateUI()
        End Set
    End Property
    Public Property BillToContactID() As Integer
        Get
            Return mintBillToContactID
        End Get
        Set(ByVal Value As Integer)
            Dim blnPopulating As Boolean
            Dim dtbContact As DataTable
            Try
                ' Looks the contact up by ID under the user's SubscriberID; the code-based lookup
                ' in txtBillToCode_Leave uses SearchContextSubscriberID instead.
                dtbContact = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, False).Tables(0)

                ' Saves the caller's Populating value and raises it so the text writes below do
                ' not set mbBillToCodeModified through TextChanged; Finally puts back the saved
                ' value rather than False.
                blnPopulating = Me.Populating
                Me.Populating = True
                ' An ID with no matching row stores 0 and blanks both boxes instead of keeping the
                ' previous contact.
                If dtbContact.Rows.Count = 0 Then
                    mintBillToContactID = 0
                Else
                    mintBillToContactID = Value
                End If
                If mintBillToContactID = 0 Then
                    Me.txtBillToCode.Text = ""
                    Me.txtBillToName.Text = ""
                Else
                    Me.txtBillToCode.Text = dtbContact.Rows(0).Item("ContactCode")
                    ' ContactName goes through Nz to cope with a null value; ContactCode is
                    ' assigned directly.
                    Me.txtBillToName.Text = basMain.Nz(dtbContact.Rows(0).Item("ContactName"))
                End If
            Catch excError As Exception
                ' The error is shown but not rethrown, and mintBillToContactID keeps its previous
                ' value when the lookup itself fails.
                basErrorHandler.ShowErrorMsg(excError, False)
            Finally
                Me.Populating = blnPopulating
                ' dtbContact is still Nothing when GetContact throws, so it is checked before
                ' disposing.
                If Not (dtbContact Is Nothing) Then
                    dtbContact.Dispose()
                End If
            End Try
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub txtBillToCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged
        ' Programmatic writes made under Populating do not count as user edits.
        If Me.Populating = False Then
            mbBillToCodeModified = True
        End If
    End Sub

    Private Sub txtBillToCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter
        ' Clearing the flag on entry means that only typing during this visit triggers validation
        ' on Leave.
        mbBillToCodeModified = False
    End Sub

    Private Sub txtBillToCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave

        Dim dtbContact As DataTable

        Try
            ' If nothing was typed, leaving the box does nothing and makes no server call.
            If mbBillToCodeModified Then
                If Trim(Me.txtBillToCode.Text) = "" Then
                    ' A blank code clears the contact; the setter ends with 0 and empty boxes
                    ' whether or not the lookup for 0 returns a row.
                    Me.BillToContactID = 0
                Else
                    'validate the contact
                    dtbContact = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SearchContextSubscriberID, Me.txtBillToCode.Text).Tables(0)
                    ' For an unknown code, the fields are cleared directly and focus goes back to
                    ' the box. Exit Sub still runs Finally, which resets the flag that these
                    ' unguarded text writes just set.
                    If dtbContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
                        mintBillToContactID = 0
                        Me.txtBillToCode.Text = ""
                        Me.txtBillToName.Text = ""
                        Me.txtBillToCode.Focus()
                        Exit Sub
                    Else
                        ' Only the ID comes from this lookup; the setter fetches the contact again
                        ' by ID to fill in the code and name.
                        Me.BillToContactID = dtbContact.Rows(0).Item("ContactID")
                    End If
                End If
            End If
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            mbBillToCodeModified = False
            If Not dtbContact Is Nothing Then
                dtbContact.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "Private Functions"
    Private Sub InitializeForm()

        ' The base form is initialised before this form adds its own menu item and columns.
        Call MyBase.TFInitializeForm()

        ' Right-clicking a result and choosing this item calls OpenAudit for the selected row.
        mmnuOpenAudit = tflvwResults.ContextMenu.MenuItems.Add("Open Audit", New EventHandler(AddressOf OpenAudit))

        mbCanCreate = True
        ' The created-to date defaults to today. The totals below start at zero because the list
        ' has no rows yet.
        Me.datCreatedDateTo.Value = Today

        SetupColumnHeaders()
        UpdateTotals()
    End Sub

    Private Sub OpenAudit(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objNewForm As frmTFBase = Nothing
        Dim lngLoadID As Integer
        Dim lngLoadInvoiceID As Integer
        Dim lngAuditID As Integer
        Dim blnCleanupForm As Boolean = False
        Try
            ' Uses the first selected item only; with nothing selected, SelectedItems(0) throws
            ' and the error is shown. The item's Tag is the row key, which
            ' lnkGetAudits_LinkClicked sets to AuditID.
            Dim dtrAudit As DataRow = tflvwResults.GetItem(tflvwResults.SelectedItems(0).Tag)
            If dtrAudit Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")
            lngLoadID = dtrAudit.Item("LoadID")
            lngLoadInvoiceID = dtrAudit.Item("LoadInvoiceID")
            lngAuditID = dtrAudit.Item("AuditID")

            objNewForm = New frmAuditInvoice
            objNewForm.MdiParent = basMain.pfrmMDIMain

            ' The audit form receives the audit, invoice and load IDs from the row before it is
            ' shown.
            CType(objNewForm, frmAuditInvoice).SetAuditInvoice(lngAuditID, lngLoadInvoiceID, lngLoadID, False)

            objNewForm.Show()
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
            ' The new form is disposed only on failure; after a successful Show it stays alive as
            ' an MDI child.
            blnCleanupForm = True
        Finally
            If blnCleanupForm Then
                If Not (objNewForm Is Nothing) Then objNewForm.Dispose()
            End If
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        With Me.tflvwResults
            ' Clears and rebuilds the columns before every search. The column order fixes the
            ' subitem indexes used by SUBITEM_AGENTCONTACTCODE and SUBITEM_PAYAMOUNT.
            .TFClear()
            .CheckedColumnName = "IsChecked"
            .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("BillToContactCode", "Bill To", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("AgentContactCode", "Carrier", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("PayAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("OrderNumber", "Order #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PaymentStatus", "Audit Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("InvoiceStatus", "Inv. Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("AuditProfileID", "Profile", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With
    End Sub
#End Region

#Region "Form Event Handlers"
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' Widths are adjusted only when the form is at least its minimum width; below that the
            ' layout is left as it is.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps the same margin on both sides, e.g. Left 8 in a client width of 600 gives
                ' a width of 584.
                Me.fraParameters.Width = Me.ClientSize.Width - (Me.fraParameters.Left * 2)
                Me.lnkGetAudits.Left = Me.fraParameters.Width - 10 - Me.lnkGetAudits.Width
                Me.lnkCreateBatches.Left = Me.fraParameters.Width - 10 - Me.lnkCreateBatches.Width
                Me.fraResults.Width = Me.fraParameters.Width
                Me.tflvwResults.Width = Me.fraResults.Width - (Me.tflvwResults.Left * 2)
                Me.panTotals.Width = Me.tflvwResults.Width
            End If
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraResults.Height = Me.ClientSize.Height - Me.fraResults.Top - 8
                ' From the top, the results frame holds the list, an 8-pixel gap, the select
                ' links, 8 pixels, the totals panel, and 8 pixels at the bottom; the list takes
                ' whatever height remains.
                Me.tflvwResults.Height = Me.fraResults.Height - Me.tflvwResults.Top - 8 - Me.panTotals.Height - 8 - Me.lnkSelectAll.Height - 8
                Me.lnkSelectAll.Top = tflvwResults.Top + tflvwResults.Height + 8
                Me.lnkDeselectAll.Top = Me.lnkSelectAll.Top
                Me.panTotals.Top = Me.lnkSelectAll.Top + Me.lnkSelectAll.Height + 8
            End If
        Catch excError As Exception
            'eat errors
        End Try
    End Sub

    Private Sub lnkSelectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        Dim i As Integer
        Try
            ' Populating stops ItemCheck from recomputing totals once per row; the totals are
            ' recomputed once in Finally after the flag is cleared.
            Me.Populating = True
            With Me.tflvwResults
                For i = 0 To .Items.Count - 1
                    .Items(i).Checked = True
                Next
            End With
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            UpdateUI()
            Me.Populating = False
            UpdateTotals()
        End Try
    End Sub

    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
        Dim i As Integer
        Try
            Me.Populating = True
            With Me.tflvwResults
                For i = 0 To .Items.Count - 1
                    .Items(i).Checked = False
                Next
            End With
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            UpdateUI()
            Me.Populating = False
            UpdateTotals()
        End Try
    End Sub

    Private Sub UpdateTotals()
        Dim litItem As ListViewItem
        Dim decTotalAudits As Decimal
        Dim colAgents As Collection
        Dim decTotalPayAmount As Decimal
        Try
            decTotalAudits = 0
            colAgents = New Collection
            decTotalPayAmount = 0
            ' Counts each checked row and sums its pay amount. It adds carrier codes to a
            ' Collection keyed by the code, and because the Collection rejects a duplicate key,
            ' its count is the number of distinct carriers, shown as the batch count. For example,
            ' checked carriers A, B, A with amounts 100, 50, 25 give 3 audits, 2 batches and a
            ' total of 175.
            For Each litItem In tflvwResults.CheckedItems
                decTotalAudits += 1
                Try
                    colAgents.Add(litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text, litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                Catch excError As Exception
                    'must already be added to the collection
                End Try
                ' The Amount subitem holds currency-formatted text, which CDec parses back into a
                ' decimal.
                decTotalPayAmount += CDec(litItem.SubItems(SUBITEM_PAYAMOUNT).Text)
            Next

            tfdecTotalAudits.Value = decTotalAudits
            tfdecTotalBatches.Value = colAgents.Count
            txtTotalPayAmount.Text = Format(decTotalPayAmount, "Currency")
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            litItem = Nothing
            colAgents = Nothing
        End Try
    End Sub

    Private Sub tflvwResults_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwResults.ItemCheck
        Dim litItem As ListViewItem
        Dim decTotalAudits As Decimal
        Dim colAgents As Collection
        Dim decTotalPayAmount As Decimal
        Dim excError As Exception
        Try
            ' Check changes made during a search or Select All/Deselect All are ignored here;
            ' those paths call UpdateTotals afterwards instead.
            If Me.Populating Then Exit Sub

            decTotalAudits = 0
            colAgents = New Collection
            decTotalPayAmount = 0

            'handle the item getting checked/unchecked
            If e.NewValue = CheckState.Checked Then
                litItem = tflvwResults.Items(e.Index)
                decTotalAudits += 1
                Try
                    colAgents.Add(litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text, litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                Catch excError
                    'must already be added to the collection
                End Try
                decTotalPayAmount += CDec(litItem.SubItems(SUBITEM_PAYAMOUNT).Text)
            End If

            For Each litItem In tflvwResults.CheckedItems
                If litItem.Index <> e.Index Then
                    decTotalAudits += 1
                    Try
                        colAgents.Add(litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text, litItem.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                    Catch excError1 As Exception
                        'must already be added to the collection
                    End Try
                    decTotalPayAmount += CDec(litItem.SubItems(SUBITEM_PAYAMOUNT).Text)
                End If
            Next

            tfdecTotalAudits.Value = decTotalAudits
            tfdecTotalBatches.Value = colAgents.Count
            txtTotalPayAmount.Text = Format(decTotalPayAmount, "Currency")
        Catch excError2 As Exception
            basErrorHandler.ShowErrorMsg(excError2, False)
        Finally
            litItem = Nothing
            colAgents = Nothing
        End Try
    End Sub

    Private Sub lnkGetContactCode_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        Dim objChildForm As frmContactSearch

        Try
            objChildForm = New frmContactSearch
            ' sender.name is resolved late-bound at run time, and Option Compare Text makes the
            ' match case-insensitive; only lnkGetBillToCode is wired to this handler.
            If sender.name = "lnkGetBillToCode" Then
                mstrContactType = "BillTo"
                objChildForm.ContactType = "BillTo"
                objChildForm.ContactCode = Me.txtBillToCode.Text
            End If
            objChildForm.ReturnForm = Me
            objChildForm.ShowDialog(basMain.pfrmMDIMain)
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            ' The modal dialog has returned by this point, so it is disposed here, and UpdateUI
            ' reflects any contact it applied.
            If Not (objChildForm Is Nothing) Then objChildForm.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkGetAudits_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAudits.LinkClicked
        Dim intTimezoneOffsetHours As Integer

        Dim dstAudits As DataSet

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' A bill-to contact is required before searching.
            If mintBillToContactID = 0 Then Throw New Exception("Please specify the bill to contact.")

            ' The client's UTC offset in hours is sent along with the created-to date as an
            ' integer; the agent filter argument is passed as 0.
            intTimezoneOffsetHours = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)

            dstAudits = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits).GetAuditsToBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintBillToContactID, 0, Me.datCreatedDateTo.IntValue, intTimezoneOffsetHours)

            ' Populating stays raised while the list is filled, so ItemCheck ignores the check
            ' changes the load causes; Finally lowers it after UpdateUI.
            Me.Populating = True
            SetupColumnHeaders()
            ' A fresh result set re-enables creation and records the bill-to contact these rows
            ' belong to.
            mbCanCreate = True
            mintResultsBillToContactID = mintBillToContactID
            ' Rows are keyed by AuditID, which becomes each item's Tag and is later read by
            ' OpenAudit and lnkCreateBatches_LinkClicked.
            Me.tflvwResults.SetDataTable(dstAudits.Tables(0), New String() {"AuditID"})
            UpdateTotals()
        Catch excError As Exception
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            UpdateUI()
            Me.Populating = False
        End Try
    End Sub
#End Region

#Region "Public Interface"
    Public Overrides Sub UpdateUI()
        ' The create link follows mbCanCreate every time the base form refreshes its UI through
        ' this override.
        Me.lnkCreateBatches.Enabled = mbCanCreate

        MyBase.UpdateUI()
    End Sub
#End Region

    Private Sub lnkCreateBatches_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateBatches.LinkClicked
        Dim lngAuditBatchGroupID As Integer
        Dim litItem As ListViewItem
        Dim frmAuditBatches As frmTFBase = Nothing
        Dim blnBatchGroupEntered As Boolean = False
        Dim blnLockReleased As Boolean = False
        Dim blnCleanupForm As Boolean = False

        Try
            ' Creation needs at least one checked audit; the audit IDs are copied from the Tags of
            ' the checked items.
            If Me.tflvwResults.CheckedItems.Count = 0 Then Throw New Exception("There are no audits selected.")
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim lngAuditIDs(Me.tflvwResults.CheckedItems.Count - 1) As Integer
            Dim i As Integer = 0
            For Each litItem In Me.tflvwResults.CheckedItems
                lngAuditIDs(i) = litItem.Tag
                i += 1
            Next

            Dim objAudits As IAudits

            objAudits = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits)

            ' Set before the server call so that Finally disables creation even when the call
            ' throws, not only after it succeeds.
            blnBatchGroupEntered = True
            ' Uses the bill-to contact from the last search, not the one currently in the box.
            lngAuditBatchGroupID = objAudits.CreateAuditBatchGroup(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintResultsBillToContactID, lngAuditIDs, basMain.pobjUser.UserName)

            ' A returned ID of 0 is treated as failure.
            If lngAuditBatchGroupID = 0 Then
                Throw New Exception("An error occurred generating the payment batch group.")
            End If

            'get the counts associated with the batch group
            Dim dstBatchGroup As DataSet = objAudits.GetAuditBatchGroupCounts(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, lngAuditBatchGroupID)

            If dstBatchGroup.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Could not retrieve payment batch creation results for batch group " & lngAuditBatchGroupID)
            End If

            ' Each missing count defaults to 0 through Nz; a group with no result row has already
            ' been rejected above.
            Dim intBatchGroupErrors As Integer = basMain.Nz(dstBatchGroup.Tables(0).Rows(0).Item("Errors"), 0)
            Dim intNumberOfBatchesCreated As Integer = basMain.Nz(dstBatchGroup.Tables(0).Rows(0).Item("AuditBatches"), 0)
            Dim intFirstBatchCreated As Integer = basMain.Nz(dstBatchGroup.Tables(0).Rows(0).Item("FirstAuditBatchID"), 0)

            ' With no errors and exactly one batch, that batch opens directly. Any other result,
            ' such as two carriers giving two batches or any errors, opens the batch group form
            ' instead, reusing one that is already open.
            If intBatchGroupErrors = 0 And intNumberOfBatchesCreated = 1 Then
                If intFirstBatchCreated = 0 Then Throw New Exception("Could not determine first batch created in batch group " & lngAuditBatchGroupID)
                frmAuditBatches = New frmAuditBatch
                CType(frmAuditBatches, frmAuditBatch).AuditBatchID = intFirstBatchCreated
                frmAuditBatches.MdiParent = basMain.pfrmMDIMain
                frmAuditBatches.Show()
                frmAuditBatches.Focus()
            Else
                'open the batch group for editing
                frmAuditBatches = CType(basFormUtilities.Forms.Find("frmAuditBatchGroup"), frmTFBase)
                If frmAuditBatches Is Nothing Then
                    frmAuditBatches = New frmAuditBatchGroup
                End If
                CType(frmAuditBatches, frmAuditBatchGroup).AuditBatchGroupID = lngAuditBatchGroupID
                frmAuditBatches.MdiParent = basMain.pfrmMDIMain
                frmAuditBatches.Show()
                frmAuditBatches.Focus()
            End If

            'disable these controls until another search is performed
            mbCanCreate = False

        Catch excError As Exception
            ' On error, the batch or group form referenced in frmAuditBatches is disposed in
            ' Finally.
            blnCleanupForm = True
            basErrorHandler.ShowErrorMsg(excError, False)
        Finally
            litItem = Nothing
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Once the group call has been attempted, creation stays disabled until a new search
            ' is run, and UpdateUI below applies that to the link.
            If blnBatchGroupEntered Then
                mbCanCreate = False
            End If
            If blnCleanupForm Then
                If Not frmAuditBatches Is Nothing Then
                    frmAuditBatches.Dispose()
                End If
            End If
            If blnLockReleased = False Then
                UpdateUI()
            End If
        End Try
    End Sub
End Class
