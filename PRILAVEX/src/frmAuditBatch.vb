' Shows and edits one audit batch, which the messages call a payment batch, through the
' BridaLin.IAudits service obtained from the remoting helper. Assigning AuditBatchID fetches the
' batch header and its audits, fills the fields and list, and recomputes totals. Save, cancel, add
' and remove each end by assigning the current id back to that property, which reloads the form.
' While the Populating flag is set, UpdateUI returns at once; otherwise it sets the MDI menu
' functions and context items from Modified, the read-only state and the list selection. Option
' Compare Text makes the string comparisons in this class case-insensitive.
Option Compare Text

Public Class frmAuditBatch
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

#End Region

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Audit Batches"
        End Get
    End Property


    ''' <summary>
    ''' Zero-based subitem index that UpdateTotals sums. In the order SetupColumnHeaders adds
    ''' columns, index 5 is PayAmount (Pay Amt), so reordering those columns changes which amount is
    ''' totalled.
    ''' </summary>
    Private Const SUBITEM_PAYAMOUNT As Integer = 5
    ''' <summary>
    ''' Zero means a batch that has not been saved: CancelAuditBatch closes the form in that case,
    ''' and UpdateUI disables File.Delete.
    ''' </summary>
    Private mintAuditBatchID As Integer
#Region " Public Properties "

    ''' <summary>
    ''' Assigning any value, including the current one, reloads everything from the service; other
    ''' methods use this to refresh.
    ''' </summary>
    Public Property AuditBatchID() As Integer
        Get
            Return mintAuditBatchID
        End Get
        Set(ByVal Value As Integer)
            Dim dsAudits As DataSet
            Try
                dsAudits = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin")), BridaLin.IAudits).GetAuditBatchExt(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)

                ' An empty result throws before mintAuditBatchID changes, so a failed load keeps
                ' the previous id and field values.
                If dsAudits.Tables("AuditBatches").Rows.Count = 0 Then
                    Throw New Exception("Payment batch not found.")
                End If

                mintAuditBatchID = Value
                ' Set before filling controls so UpdateUI does nothing until the Finally block
                ' clears the flag.
                Populating = True

                With dsAudits.Tables("AuditBatches").Rows(0)
                    tfdecAuditBatchID.Value = .Item("AuditBatchID")
                    tfdecAuditBatchGroupID.Value = .Item("AuditBatchGroupID")
                    txtBillToName.Text = Nz(.Item("BillToContactName"))
                    txtAgentName.Text = Nz(.Item("AgentContactName"))
                    ' A null created date shows as blank instead of being passed to
                    ' FormatDateTime.
                    If IsDBNull(.Item("CreatedDate")) Then
                        txtCreatedDate.Text = ""
                    Else
                        txtCreatedDate.Text = FormatDateTime(.Item("CreatedDate"), vbShortDate)
                    End If

                    txtCreatedBy.Text = Nz(.Item("CreatedUserName"))
                    ' A null date is passed on as Nothing rather than a number.
                    datPayDate.IntValue = Nz(.Item("PayDateInt"), Nothing)
                    txtPayReferenceNumber.Text = Nz(.Item("PayReferenceNumber"))
                    datFundDate.IntValue = Nz(.Item("FundDateInt"), Nothing)
                    txtFundReferenceNumber.Text = Nz(.Item("FundReferenceNumber"))

                End With

                ' AuditID is the key column; elsewhere a selected item's Tag is used both as the
                ' AuditID and to find its row through GetItem.
                tflvwResults.SetDataTable(dsAudits.Tables("Audits"), "AuditID")
                ' Totals are read from the list items, so this must follow SetDataTable.
                UpdateTotals()

                ' Cleared after all fields are filled, so a freshly loaded batch starts
                ' unmodified.
                Modified = False

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' dsAudits is still Nothing if GetAuditBatchExt threw.
                If Not dsAudits Is Nothing Then
                    dsAudits.Dispose()
                End If
                ' Runs on success and failure alike, so the menus always reflect the final state.
                Populating = False
                UpdateUI()
            End Try

        End Set
    End Property

#End Region

#Region " Public Functions "

    ''' <summary>
    ''' Sends the pay and fund dates, cast to Integer, and their reference numbers, along with the
    ''' batch id and user name.
    ''' </summary>
    Public Sub SaveAuditBatch()
        Try
            Dim objAudits As BridaLin.IAudits = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin"))
            Cursor.Current = Cursors.WaitCursor
            objAudits.SaveAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAuditBatchID,
                CType(datPayDate.IntValue, Integer), txtPayReferenceNumber.Text, CType(datFundDate.IntValue, Integer), txtFundReferenceNumber.Text, pobjUser.UserName)

            ' save mintAuditBatchID no matter what. it could be zero if creating a new batch, or the original
            ' value if updating an old batch. the audit screen relies on that behavior.
            AuditBatchID = mintAuditBatchID

        Catch ex As Exception
            ' On failure the reload is skipped, so unsaved edits stay on screen.
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DeleteAuditBatch()
        Dim blnSuccess As Boolean
        Try
            blnSuccess = False
            ' Answering No exits inside the Try, so the Finally block still restores the cursor
            ' and calls UpdateUI.
            If MsgBox("Are you sure you want to delete this payment batch?", vbYesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            ' The form closes only when the service returns True; False leaves it open.
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin")), BridaLin.IAudits).DeleteAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAuditBatchID, pobjUser.UserName) = True Then
                blnSuccess = True
                Me.Close()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            ' Skipped after a successful delete because the form has already been closed.
            If Not blnSuccess Then UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' A new batch, with id zero, has nothing to reload, so the form just closes; otherwise edits
    ''' are discarded by reloading from the service.
    ''' </summary>
    Public Sub CancelAuditBatch()
        ' if the form is new, just close it 
        If mintAuditBatchID = 0 Then
            Me.Close()
        Else
            ' Cleared here as well, because the setter clears Modified only when the load
            ' succeeds.
            Modified = False
            AuditBatchID = mintAuditBatchID
            UpdateUI()
        End If
    End Sub

    Public Overrides Sub UpdateUI()
        Try
            If Populating Then Exit Sub

            With pfrmMDIMain
                .SetApplicationFunction("File.New", False)
                .SetApplicationFunction("File.Open", False)
                ' Save needs both unsaved changes and a writable form; Undo needs only changes.
                .SetApplicationFunction("File.Save", Modified And Not MyBase.IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                ' Delete needs a saved batch, with a nonzero id.
                .SetApplicationFunction("File.Delete", mintAuditBatchID <> 0 And Not MyBase.IsReadOnly)
            End With

            ' Removal works on exactly one audit at a time.
            lnkRemoveAudit.Enabled = (tflvwResults.SelectedItems.Count = 1)

            ' The menu items are Nothing until InitializeForm creates them.
            If Not (mmnuOpenAudit Is Nothing Or mmnuOpenLoad Is Nothing) Then
                If tflvwResults.SelectedItems.Count = 1 Then
                    mmnuOpenAudit.Visible = True
                    Dim dr As DataRow
                    dr = tflvwResults.GetItem(tflvwResults.SelectedItems(0).Tag)
                    If dr Is Nothing Then
                        mmnuOpenLoad.Visible = False
                    Else
                        ' Open Load appears only for rows flagged IsSubscriberLoad; a null flag
                        ' counts as False.
                        mmnuOpenLoad.Visible = Nz(dr("IsSubscriberLoad"), False)
                    End If
                Else
                    mmnuOpenAudit.Visible = False
                    mmnuOpenLoad.Visible = False
                End If
            End If
            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Column order here also fixes the subitem positions that SUBITEM_PAYAMOUNT relies on.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwResults
            .TFClear()
            .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("BillToContactCode", "Bill To", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("AgentContactCode", "Carrier", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("DisplayPayAmount", "Collect Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("PayAmount", "Pay Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("LoadInvoiceAmount", "Carrier Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("PaymentStatus", "Audit Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("InvoiceStatus", "Inv. Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With
    End Sub

    ''' <summary>
    ''' Uses the first selected item; with no selection, SelectedItems(0) throws, and the error is
    ''' shown.
    ''' </summary>
    Private Sub OpenAudit(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmFor As frmTFBase
        Dim intLoadID As Integer
        Dim intLoadInvoiceID As Integer
        Dim lngAuditID As Integer
        Dim blnUnload As Boolean
        Try
            blnUnload = False
            Dim dr As DataRow
            dr = tflvwResults.GetItem(tflvwResults.SelectedItems(0).Tag)
            If dr Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")
            intLoadID = dr.Item("LoadID")
            intLoadInvoiceID = dr.Item("LoadInvoiceID")
            lngAuditID = dr.Item("AuditID")
            frmFor = New frmAuditInvoice()
            frmFor.MdiParent = pfrmMDIMain
            ' Passes the row's AuditID, LoadInvoiceID and LoadID, with False, to the invoice form
            ' before it is shown.
            CType(frmFor, frmAuditInvoice).SetAuditInvoice(lngAuditID, intLoadInvoiceID, intLoadID, False)
            frmFor.Show()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            blnUnload = True
        Finally
            ' The child form is disposed only when opening failed; it is still Nothing if the
            ' failure came before it was created.
            If blnUnload Then
                If Not frmFor Is Nothing Then frmFor.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens a separate load form for each selected item, not just the first.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lngLoadID As Integer
        Dim frmFor As frmTFBase
        Dim objListViewItem As System.Windows.Forms.ListViewItem
        Dim dr As DataRow
        Try

            For Each objListViewItem In tflvwResults.SelectedItems
                dr = tflvwResults.GetItem(objListViewItem.Tag)
                ' A missing row makes this throw; the loop stops, so later selected items are not
                ' opened.
                lngLoadID = dr.Item("LoadID")

                ' the Screen Opener
                frmFor = New frmLoad()
                frmFor.MdiParent = pfrmMDIMain
                CType(frmFor, frmLoad).LoadID = lngLoadID

                ' The form is shown only when reading LoadID back returns the id just assigned;
                ' otherwise it is disposed without being shown.
                If CType(frmFor, frmLoad).LoadID = lngLoadID Then
                    'The LoadIDs match, so we can open this form...
                    frmFor.Show()
                Else
                    frmFor.Dispose()
                End If
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objListViewItem = Nothing
            frmFor = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Base initialization runs first, then the two items are added to the list's existing context
    ''' menu, then the columns are defined.
    ''' </summary>
    Private Sub InitializeForm()
        MyBase.TFInitializeForm()
        mmnuOpenAudit = tflvwResults.ContextMenu.MenuItems.Add("Open Audit", New EventHandler(AddressOf OpenAudit))
        mmnuOpenLoad = tflvwResults.ContextMenu.MenuItems.Add("Open Load", New EventHandler(AddressOf OpenLoad))
        SetupColumnHeaders()
    End Sub

    ''' <summary>
    ''' Counts the list items and sums the pay amount text of each. For example, three rows paying
    ''' 10, 20.50 and 0 give a count of 3 and a total of 30.50, shown in currency format. If any
    ''' text fails to convert, the error is shown and the totals keep their old values.
    ''' </summary>
    Private Sub UpdateTotals()
        Dim objListViewItem As ListViewItem
        Dim decTotalCount As Decimal
        Dim decTotalPayAmount As Decimal
        Try
            decTotalCount = 0
            decTotalPayAmount = 0

            For Each objListViewItem In tflvwResults.Items
                decTotalCount = Decimal.Add(decTotalCount, Decimal.One)
                decTotalPayAmount = Decimal.Add(decTotalPayAmount, objListViewItem.SubItems(SUBITEM_PAYAMOUNT).Text)
            Next

            tfdecTotalAudits.Value = decTotalCount
            txtTotalPayAmount.Text = Format(decTotalPayAmount, "Currency")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objListViewItem = Nothing
        End Try
    End Sub

#End Region

#Region " ctlTFListview Events "

    ''' <summary>
    ''' Kept in fields so UpdateUI can show or hide them according to the selection.
    ''' </summary>
    Private mmnuOpenAudit As MenuItem
    Private mmnuOpenLoad As MenuItem

#End Region

#Region " Overrides "

    ''' <summary>
    ''' Stretches the list to fill the results frame, keeping panAudits at its right and panTotals
    ''' below it, with 4-pixel gaps across and 8-pixel gaps down. For example, a frame 800 wide,
    ''' panAudits 100 wide and a list at left 8 give a list 800-4-100-4-8 = 684 wide, and
    ''' panAudits.Left = 8+684+4 = 696. Layout errors are ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' Each axis is laid out only when the form size is at least the minimum for that axis.
            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = ClientSize.Width - fraMain.Left * 2

                fraResults.Width = fraMain.Width
                tflvwResults.Width = fraResults.Width - 4 - panAudits.Width - 4 - tflvwResults.Left
                panAudits.Left = tflvwResults.Left + tflvwResults.Width + 4
                panTotals.Width = tflvwResults.Width
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                fraResults.Height = ClientSize.Height - fraResults.Top - 8

                tflvwResults.Height = fraResults.Height - 8 - panTotals.Height - 8 - tflvwResults.Top
                panTotals.Top = tflvwResults.Top + tflvwResults.Height + 8
                panAudits.Top = tflvwResults.Top
            End If

        Catch ex As Exception
            'Eat Errors
        End Try
    End Sub


#End Region

#Region " Controls Events "

    ''' <summary>
    ''' Shows the add dialog modally under the MDI form with the current id, which may be zero, and
    ''' reloads only if it returns OK.
    ''' </summary>
    Private Sub lnkAddAudit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddAudit.LinkClicked
        Dim frmAddAudit As frmAuditBatchAddAudit
        Try
            frmAddAudit = New frmAuditBatchAddAudit()
            frmAddAudit.ReturnForm = Me
            frmAddAudit.AuditBatchID = mintAuditBatchID
            If frmAddAudit.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                AuditBatchID = mintAuditBatchID
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmAddAudit Is Nothing Then frmAddAudit.Dispose()
        End Try
    End Sub

    Private Sub lnkRemoveAudit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemoveAudit.LinkClicked
        Dim objAudits As BridaLin.IAudits
        Dim intAuditID As Integer
        Dim blnUnload As Boolean
        Dim blnSuccess As Boolean

        Try
            blnUnload = False

            ' Also reached through the Delete key, so the single-selection check is repeated here.
            If tflvwResults.SelectedItems.Count <> 1 Then
                Exit Sub
            End If

            ' vbDefaultButton2 makes No the default answer.
            If MsgBox("Are you sure you want to remove this audit?", vbYesNo Or vbDefaultButton2, pstrMsgBoxTitle) = vbNo Then
                Exit Sub
            End If

            intAuditID = tflvwResults.SelectedItems(0).Tag

            objAudits = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin"))
            Dim fContinue As Boolean
            fContinue = False
            blnSuccess = False
            Try
                ' The first attempt passes False; if the service raises error 50001, the user is
                ' asked, and on Yes the call is retried with True.
                blnSuccess = objAudits.RemoveAuditFromAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                    mintAuditBatchID, intAuditID, False, pobjUser.UserName)
            Catch te As Exception
                If te.Message = "50001" Then
                    Dim ResultsPrompt As MsgBoxResult
                    ResultsPrompt = MsgBox(GetErrorMessageByNumber(CInt(te.Message)), vbYesNo, pstrMsgBoxTitle)
                    If ResultsPrompt = vbYes Then
                        fContinue = True
                    End If
                Else
                    ' Errors other than 50001 are raised again with the same message and shown by
                    ' the outer handler.
                    Throw New Exception(te.Message)
                End If
            End Try
            If fContinue Then blnSuccess = objAudits.RemoveAuditFromAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                   mintAuditBatchID, intAuditID, True, pobjUser.UserName)
            If blnSuccess Then
                ' The count is taken before any reload, so removing the last audit closes the form
                ' instead of reloading an empty batch.
                If tflvwResults.Items.Count = 1 Then
                    blnUnload = True
                    Me.Close()
                Else
                    AuditBatchID = mintAuditBatchID
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objAudits = Nothing
            ' Skipped when the form has been closed.
            If Not blnUnload Then UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Activating an item, for example by double-clicking it, opens its audit.
    ''' </summary>
    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        OpenAudit(sender, e)
    End Sub

    Private Sub tflvwResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwResults.KeyDown
        ' Delete acts like clicking the remove link, but only while that link is enabled, which
        ' means exactly one item is selected.
        If e.KeyCode = Keys.Delete AndAlso lnkRemoveAudit.Enabled Then
            lnkRemoveAudit_LinkClicked(lnkRemoveAudit, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkRemoveAudit.Links(0)))
        End If
    End Sub

#End Region

End Class
