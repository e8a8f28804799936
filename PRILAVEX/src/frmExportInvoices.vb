' Lets a user pick accounts-payable invoices and payments and accounts-receivable invoices and
' receipts, then turn them into one export batch and export files. Each of the four categories has
' a checkbox, a list filled from the remote invoices service and a running total label. A check
' set ID, once entered, locks all four categories on and reloads every list for that batch. The
' export link builds a server-side batch from the checked items, reads back per-export errors,
' writes the files through a separate form and deletes the batch again if anything fails before
' the files are done. The shared Populating flag stops the checkbox and item-check handlers from
' reacting to changes the code makes itself. Option Compare Text makes every string comparison
' here case-insensitive, including the Select Case on control names and the file-type checks.
Option Compare Text

Public Class frmExportInvoices
    Inherits frmTFBase

    ''' <summary>
    ''' Check set (AP transaction batch) ID passed to all four fetch calls; it stays 0 until a check
    ''' set is entered, and while it is 0 UpdateUI leaves the category checkboxes editable.
    ''' </summary>
    Private mintAPTransactionBatchID As Integer

    ''' <summary>
    ''' InitializeComponent has to run first because InitializeForm configures the designer-created
    ''' list views and checkboxes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

#Region " Public Properties "

    ''' <summary>
    ''' Switches the form into check-set mode: the four categories are forced on, their checkboxes
    ''' are disabled and every list is reloaded for the new ID.
    ''' </summary>
    Public Property APTransactionBatchID() As Integer
        Get
            Return mintAPTransactionBatchID
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Populating stays set while the checkboxes change, so their CheckedChanged
                ' handlers skip their own reloads and the four Get calls below load each list
                ' exactly once.
                Populating = True
                mintAPTransactionBatchID = Value
                Text = "Export Invoices For Check Set " & mintAPTransactionBatchID.ToString
                chkAPInvoices.Checked = True
                chkAPInvoices.Enabled = False
                chkARInvoices.Checked = True
                chkARInvoices.Enabled = False
                chkAPPayments.Checked = True
                chkAPPayments.Enabled = False
                chkARReceipts.Checked = True
                chkARReceipts.Enabled = False
                GetAPInvoices()
                GetAPPayments()
                GetARInvoices()
                GetARReceipts()
            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                Populating = False
                ' UpdateUI runs even after an error and recomputes checkbox enabling from the
                ' stored ID, so a value of 0 (for example typed as "0") makes the checkboxes
                ' editable again despite the Enabled = False lines above.
                UpdateUI()
            End Try
        End Set
    End Property

#End Region
#Region " Private Methods "

    ''' <summary>
    ''' Reloads only the categories whose checkbox is ticked; unticked lists keep whatever rows they
    ''' last had.
    ''' </summary>
    Private Sub RefreshScreen()
        'populate the invoices that can be selected for export

        Try
            Cursor.Current = Cursors.WaitCursor

            If chkAPInvoices.Checked Then GetAPInvoices()
            If chkAPPayments.Checked Then GetAPPayments()
            If chkARInvoices.Checked Then GetARInvoices()
            If chkARReceipts.Checked Then GetARReceipts()

        Catch ex As Exception
            Throw ex
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the AP invoices available for export into their list and recomputes that list's
    ''' selected total.
    ''' </summary>
    Private Sub GetAPInvoices()

        Dim dtbl As DataTable

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The service gets the "Cost" invoice kind plus the current check set ID, which is 0
            ' when no check set has been entered; only the first table of the returned DataSet is
            ' used.
            dtbl = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                                BridaLin.IInvoices).GetInvoicesToExport(pRequestSettings, _
                                                pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, _
                                                "Cost", mintAPTransactionBatchID, pobjUser.UserName).Tables(0)

            ' "InvoiceID" names the key column; RefreshTotal and the export both read each item's
            ' Tag back as that row key.
            tflvwAPInvoices.SetDataTable(dtbl, "InvoiceID")
            RefreshTotal("tflvwAPInvoices")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The table is disposed after it has been handed to the list view; when the service
            ' call fails, dtbl is still Nothing and the check skips the Dispose.
            If Not dtbl Is Nothing Then dtbl.Dispose()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the AP payment lines for export, keyed by APTransactionDetailID, following the same
    ''' steps as GetAPInvoices.
    ''' </summary>
    Private Sub GetAPPayments()

        Dim dtbl As DataTable

        Try
            Cursor.Current = Cursors.WaitCursor

            dtbl = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                                BridaLin.IInvoices).GetAPTransactionDetailsToExport(pRequestSettings, _
                                                pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, _
                                                mintAPTransactionBatchID, pobjUser.UserName).Tables(0)

            tflvwAPPayments.SetDataTable(dtbl, "APTransactionDetailID")
            RefreshTotal("tflvwAPPayments")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If Not dtbl Is Nothing Then dtbl.Dispose()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same as GetAPInvoices except that the service is asked for the "Charge" kind of invoice,
    ''' which fills the AR invoice list.
    ''' </summary>
    Private Sub GetARInvoices()

        Dim dtbl As DataTable

        Try
            Cursor.Current = Cursors.WaitCursor

            dtbl = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                                BridaLin.IInvoices).GetInvoicesToExport(pRequestSettings, _
                                            pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, _
                                            "Charge", _
                                            mintAPTransactionBatchID, pobjUser.UserName).Tables(0)

            tflvwARInvoices.SetDataTable(dtbl, "InvoiceID")
            RefreshTotal("tflvwARInvoices")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If Not dtbl Is Nothing Then dtbl.Dispose()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads AR receipt lines, keyed by ARTransactionDetailID, through the AR counterpart of the
    ''' call used by GetAPPayments.
    ''' </summary>
    Private Sub GetARReceipts()

        Dim dtbl As DataTable

        Try
            Cursor.Current = Cursors.WaitCursor

            dtbl = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                                BridaLin.IInvoices).GetARTransactionDetailsToExport(pRequestSettings, _
                                                            pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, _
                                                            mintAPTransactionBatchID, pobjUser.UserName).Tables(0)

            tflvwARReceipts.SetDataTable(dtbl, "ARTransactionDetailID")
            RefreshTotal("tflvwARReceipts")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If Not dtbl Is Nothing Then dtbl.Dispose()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each category panel (list plus select buttons) is enabled only while its checkbox is ticked,
    ''' so an unticked category cannot be edited and is also skipped by the export.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        'enable/disable panels and checkboxes based on checkbox values

        panAPInvoices.Enabled = chkAPInvoices.Checked
        panAPPayments.Enabled = chkAPPayments.Checked
        panARInvoices.Enabled = chkARInvoices.Checked
        panARReceipts.Enabled = chkARReceipts.Checked

        ' A nonzero check set ID locks all four checkboxes, which the APTransactionBatchID setter
        ' has already ticked.
        chkAPInvoices.Enabled = (mintAPTransactionBatchID = 0)
        chkAPPayments.Enabled = (mintAPTransactionBatchID = 0)
        chkARInvoices.Enabled = (mintAPTransactionBatchID = 0)
        chkARReceipts.Enabled = (mintAPTransactionBatchID = 0)

        MyBase.UpdateUI()

    End Sub

    ''' <summary>
    ''' Startup order: the list views and their columns are set up, all four categories are
    ''' unticked, and then RefreshScreen runs.
    ''' </summary>
    Private Sub InitializeForm()
        TFInitializeForm()

        ' Default output folder; the export checks that it exists and makes sure it ends in a
        ' backslash.
        txtSaveFolder.Text = "c:\"

        tflvwAPInvoices.CheckBoxes = True
        tflvwAPPayments.CheckBoxes = True
        tflvwARInvoices.CheckBoxes = True
        tflvwARReceipts.CheckBoxes = True

        SetupColumnHeaders("tflvwAPInvoices")
        SetupColumnHeaders("tflvwAPPayments")
        SetupColumnHeaders("tflvwARInvoices")
        SetupColumnHeaders("tflvwARReceipts")

        ' Because every category is unticked here, the RefreshScreen call below loads no lists
        ' when the form opens; a list is only filled once its checkbox is ticked or a check set is
        ' entered.
        chkAPInvoices.Checked = False
        chkAPPayments.Checked = False
        chkARInvoices.Checked = False
        chkARReceipts.Checked = False

        RefreshScreen()

        UpdateUI()

    End Sub

    ''' <summary>
    ''' Rebuilds the columns of the list view whose name is passed in; any other name falls through
    ''' the Select and changes nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)

        Select Case strListView
            Case "tflvwAPInvoices"
                With tflvwAPInvoices
                    .TFClear()
                    ' Arguments are the data column, header text, width, alignment and a display
                    ' format name ("" means no formatting).
                    .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("PaymentTerms", "Terms", 40, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")

                End With
            ' Payment lines have no invoice date or terms; they show payment type, number, amount,
            ' funding account and post date instead.
            Case "tflvwAPPayments"
                With tflvwAPPayments
                    .TFClear()
                    .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentType", "Payment Type", 60, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentNumber", "Payment #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentAmount", "Amount", 100, HorizontalAlignment.Left, "Currency")
                    .TFAddColumn("FundingAccountName", "Funding Acct", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PostDate", "Posted", 100, HorizontalAlignment.Left, "TFDateTime")
                End With

            Case "tflvwARInvoices"
                With tflvwARInvoices
                    .TFClear()
                    .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("PaymentTerms", "Terms", 40, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
                End With
            ' Receipts add a Paid By column and take their funding account from CreditAccountName.
            Case "tflvwARReceipts"
                With tflvwARReceipts
                    .TFClear()
                    .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ARTxnBillToContactCode", "Paid By", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ReceiptType", "Receipt Type", 60, HorizontalAlignment.Left, "")
                    .TFAddColumn("ReceiptNumber", "Receipt #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentAmount", "Amount", 100, HorizontalAlignment.Left, "Currency")
                    .TFAddColumn("PostDate", "Posted", 100, HorizontalAlignment.Left, "TFDateTime")
                    .TFAddColumn("CreditAccountName", "Funding Acct", 100, HorizontalAlignment.Left, "")
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Lays out two rows (AP on top, AR below), each holding two panels side by side, plus the
    ''' bottom strip with file type, output folder and export link. Any layout exception is
    ''' swallowed, so a bad resize never reaches the user.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                'only adjust width of controls if form is not minimized

                panAPLine.Width = Me.ClientRectangle.Width - (panAPLine.Left * 2)
                panAPInvoices.Left = panAPLine.Left
                chkAPInvoices.Left = panAPInvoices.Left
                ' The "/" produces a Double that is rounded when assigned back to the Integer
                ' width, using banker's rounding, so 785/2-2 = 390.5 becomes 390.
                panAPInvoices.Width = (panAPLine.Width / 2) - 2
                tflvwAPInvoices.Width = panAPInvoices.Width - (tflvwAPInvoices.Left * 2)
                panAPInvoicesButtons.Left = panAPInvoices.Left

                panAPPayments.Width = panAPInvoices.Width
                panAPPayments.Left = panAPInvoices.Left + panAPInvoices.Width + 5
                chkAPPayments.Left = panAPPayments.Left
                tflvwAPPayments.Width = panAPPayments.Width - (tflvwAPPayments.Left * 2)
                panAPPaymentsButtons.Left = 0

                panARLine.Width = panAPLine.Width
                panARInvoices.Left = panARLine.Left
                chkARInvoices.Left = panARInvoices.Left
                panARInvoices.Width = (panARLine.Width / 2) - 2
                tflvwARInvoices.Width = panARInvoices.Width - (tflvwARInvoices.Left * 2)
                panARInvoicesButtons.Left = 0

                panARReceipts.Width = panARInvoices.Width
                panARReceipts.Left = panARInvoices.Left + panARInvoices.Width + 5
                chkARReceipts.Left = panARReceipts.Left
                tflvwARReceipts.Width = panARReceipts.Width - (tflvwARReceipts.Left * 2)
                panARReceiptsButtons.Left = 0

                ' The export link is pinned 6 pixels from the right edge, and the output-location
                ' frame stretches between the file-type frame and that link; the browse link and
                ' folder textbox are then sized inside the frame.
                lnkExport.Left = Me.ClientRectangle.Width - lnkExport.Width - 6
                fraOutputLocation.Left = fraFileType.Left + fraFileType.Width + 5
                fraOutputLocation.Width = lnkExport.Left - fraOutputLocation.Left - 5
                lnkBrowseSaveFolder.Left = fraOutputLocation.Width - lnkBrowseSaveFolder.Width - 2
                txtSaveFolder.Width = lnkBrowseSaveFolder.Left - txtSaveFolder.Left - 2

            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                'only adjust height of controls if form is not minimized

                fraFileType.Top = Me.ClientRectangle.Height - fraFileType.Height - 8
                fraOutputLocation.Top = fraFileType.Top

                lnkExport.Top = Me.ClientRectangle.Height - lnkExport.Height - 8
                ' The AR line goes halfway between the AP line and the file-type frame: with
                ' panAPLine.Top 20 and fraFileType.Top 500 it lands at (480/2)+20 = 260.
                panARLine.Top = ((fraFileType.Top - panAPLine.Top) / 2) + panAPLine.Top
                lblAR.Top = panARLine.Top - lblAR.Height - 2
                chkARInvoices.Top = panARLine.Top + 3
                panARInvoices.Top = chkARInvoices.Top + chkARInvoices.Height + 3
                panARInvoices.Height = fraFileType.Top - panARInvoices.Top - 5
                ' Button strips sit at the bottom of their panel, and each list view fills the
                ' space above them minus twice its own top offset.
                panARInvoicesButtons.Top = panARInvoices.Height - panARInvoicesButtons.Height
                tflvwARInvoices.Height = panARInvoicesButtons.Top - (tflvwARInvoices.Top * 2)

                chkARReceipts.Top = chkARInvoices.Top
                panARReceipts.Top = panARInvoices.Top
                panARReceipts.Height = panARInvoices.Height
                panARReceiptsButtons.Top = panARInvoicesButtons.Top
                tflvwARReceipts.Height = tflvwARInvoices.Height

                ' The AP panels stop 8 pixels above the AR label, so they grow and shrink together
                ' with the midpoint computed above.
                panAPInvoices.Height = lblAR.Top - panAPInvoices.Top - 8
                panAPInvoicesButtons.Top = panAPInvoices.Height - panAPInvoicesButtons.Height
                tflvwAPInvoices.Height = panAPInvoicesButtons.Top - (tflvwAPInvoices.Top * 2)

                panAPPayments.Height = panAPInvoices.Height
                panAPPaymentsButtons.Top = panAPInvoicesButtons.Top
                tflvwAPPayments.Height = tflvwAPInvoices.Height

            End If

        Catch ex As Exception
            'do nothing
        End Try


    End Sub

    ''' <summary>
    ''' One handler for all four "select all" links; the link's Name decides which list view is
    ''' used.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                Handles lnkSelectAPInvoices.LinkClicked, lnkSelectAPPayments.LinkClicked, _
                lnkSelectARInvoices.LinkClicked, lnkSelectARReceipts.LinkClicked

        Dim tflvw As ctlTFListview
        Dim intIndex As Integer

        Try
            'check all items in the associated listview
            Populating = True

            ' sender.name is resolved at run time and matched case-insensitively under Option
            ' Compare Text.
            Select Case sender.name
                Case "lnkSelectAPInvoices"
                    tflvw = tflvwAPInvoices
                Case "lnkSelectAPPayments"
                    tflvw = tflvwAPPayments
                Case "lnkSelectARInvoices"
                    tflvw = tflvwARInvoices
                Case "lnkSelectARReceipts"
                    tflvw = tflvwARReceipts
            End Select

            ' Checking every item with Populating set keeps tflvw_ItemCheck from recomputing the
            ' total once per item; the total is computed once in the Finally block.
            With tflvw
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = True
                Next
            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' RefreshTotal with no item index sums the check states exactly as they now stand.
            RefreshTotal(tflvw.Name)
            Populating = False
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of lnkSelectAll_LinkClicked that clears every check in the chosen list and then
    ''' recomputes its total once.
    ''' </summary>
    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                Handles lnkDeselectAPInvoices.LinkClicked, lnkDeselectAPPayments.LinkClicked, _
                lnkDeselectARInvoices.LinkClicked, lnkDeselectARReceipts.LinkClicked


        Dim tflvw As ctlTFListview
        Dim intIndex As Integer

        Try
            'uncheck all items in the associated listview
            Populating = True

            Select Case sender.name
                Case "lnkDeselectAPInvoices"
                    tflvw = tflvwAPInvoices
                Case "lnkDeselectAPPayments"
                    tflvw = tflvwAPPayments
                Case "lnkDeselectARInvoices"
                    tflvw = tflvwARInvoices
                Case "lnkDeselectARReceipts"
                    tflvw = tflvwARReceipts
            End Select

            With tflvw
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = False
                Next
            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            RefreshTotal(tflvw.Name)
            Populating = False
            UpdateUI()
        End Try


    End Sub

    ''' <summary>
    ''' The flag is cleared before the base handler runs, so the base sees the form as unmodified.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        'do not ask if we want to save changes
        Modified = False

        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Validates the selection, creates an export batch, asks the service to build exports from the
    ''' checked IDs, then writes the files. Failures before the files are written always delete the
    ''' batch; failures while writing delete it too, unless the XML file type is in use.
    ''' </summary>
    Private Sub lnkExportInvoices_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExport.LinkClicked
        Dim oInvoices As BridaLin.IInvoices
        Dim intIndex As Integer
        Dim objListItem As ListViewItem
        Dim aintAPInvoiceIDs() As Integer
        Dim aintAPTransactionDetailIDs() As Integer
        Dim aintARInvoiceIDs() As Integer
        Dim aintARTransactionDetailIDs() As Integer
        Dim objExport As System.Windows.Forms.Form
        Dim dsExports As DataSet
        Dim strFileType As String
        Dim intInvoiceExportBatchID As Integer
        Dim objInvoiceExport As DataRow
        Dim drInvoiceExportDetailErrors() As DataRow
        Dim drInvoiceExportDetailError As DataRow
        Dim strExportErrors As String
        Dim colExportFilesToCleanUp As New Collection
        Dim alstrExportFiles() As String
        Dim strExportFile As String

        Try
            oInvoices = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                            BridaLin.IInvoices)

            ' The validation throws go to the outer Catch, which only shows the message; nothing
            ' has been created on the server yet at this point.
            If Not chkAPInvoices.Checked And Not chkAPPayments.Checked And Not chkARInvoices.Checked And Not chkARReceipts.Checked Then
                Throw New Exception("There is nothing selected for export.")
            End If

            ' A ticked category with no checked items is rejected, which also guarantees that the
            ' ReDim calls below never size an array to -1.
            If chkAPInvoices.Checked And tflvwAPInvoices.CheckedItems.Count = 0 Then
                Throw New Exception("AP invoices are selected for export but there are no AP invoices selected.")
            End If

            If chkAPPayments.Checked And tflvwAPPayments.CheckedItems.Count = 0 Then
                Throw New Exception("AP payments are selected for export but there are no AP payments selected.")
            End If

            If chkARInvoices.Checked And tflvwARInvoices.CheckedItems.Count = 0 Then
                Throw New Exception("AR invoices are selected for export but there are no AR invoices selected.")
            End If

            If chkARReceipts.Checked And tflvwARReceipts.CheckedItems.Count = 0 Then
                Throw New Exception("AR receipts are selected for export but there are no AR receipts selected.")
            End If

            If txtSaveFolder.Text = "" Then
                Throw New Exception("Please specify an output folder for the output files.")
            End If

            ' The existence check runs on the untrimmed text; the Trim below only affects the path
            ' the export files use.
            If Not IO.Directory.Exists(txtSaveFolder.Text) Then
                Throw New Exception("The output folder specified cannot be located.")
            End If

            txtSaveFolder.Text = Trim(txtSaveFolder.Text)

            ' Adds a trailing separator so the folder can be joined to file names: "D:\Out"
            ' becomes "D:\Out\", while the default "c:\" stays unchanged.
            If txtSaveFolder.Text.Substring(txtSaveFolder.Text.Length - 1, 1) <> "\" Then
                txtSaveFolder.Text = txtSaveFolder.Text & "\"
            End If

            'get file type
            If optFileTypeIIF.Checked Then
                strFileType = "Quickbooks IIF"
            ElseIf optFileTypePeachtreeCSV.Checked Then
                strFileType = "Peachtree CSV"
            Else
                strFileType = "Quickbooks XML"
            End If

            'create the export batch
            intInvoiceExportBatchID = oInvoices.CreateInvoiceExportBatch(pRequestSettings, _
                                            pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName)

            ' A batch ID of 0 is treated as failure to create the batch.
            If intInvoiceExportBatchID = 0 Then
                Throw New Exception("Could not get Invoice Export Batch ID.")
            End If

            ' Each item's Tag holds the row key given to SetDataTable, and the keys are copied in
            ' CheckedItems order; a category that is not ticked leaves its array as Nothing, and
            ' that Nothing is what the service receives.
            If chkAPInvoices.Checked Then
                With tflvwAPInvoices
                    ReDim aintAPInvoiceIDs(.CheckedItems.Count - 1)
                    intIndex = 0
                    For Each objListItem In .CheckedItems
                        aintAPInvoiceIDs(intIndex) = objListItem.Tag
                        intIndex = intIndex + 1
                    Next
                End With
            Else
                'do nothing
            End If

            If chkAPPayments.Checked Then
                With tflvwAPPayments
                    ReDim aintAPTransactionDetailIDs(.CheckedItems.Count - 1)
                    intIndex = 0
                    For Each objListItem In .CheckedItems
                        aintAPTransactionDetailIDs(intIndex) = objListItem.Tag
                        intIndex = intIndex + 1
                    Next
                End With
            Else
                'do nothing
            End If

            If chkARInvoices.Checked Then
                With tflvwARInvoices
                    ReDim aintARInvoiceIDs(.CheckedItems.Count - 1)
                    intIndex = 0
                    For Each objListItem In .CheckedItems
                        aintARInvoiceIDs(intIndex) = objListItem.Tag
                        intIndex = intIndex + 1
                    Next
                End With
            Else
                'do nothing
            End If

            If chkARReceipts.Checked Then
                With tflvwARReceipts
                    ReDim aintARTransactionDetailIDs(.CheckedItems.Count - 1)
                    intIndex = 0
                    For Each objListItem In .CheckedItems
                        aintARTransactionDetailIDs(intIndex) = objListItem.Tag
                        intIndex = intIndex + 1
                    Next
                End With
            Else
                'do nothing
            End If

            'create the export
            Try
                strExportErrors = ""
                ' The returned DataSet must hold an InvoiceExports table and an
                ' InvoiceExportDetailErrors table that are linked by InvoiceExportID.
                dsExports = oInvoices.CreateInvoiceExports(pRequestSettings, _
                                            pobjUser.CompanyID, pobjUser.SubscriberID, _
                                            intInvoiceExportBatchID, strFileType, _
                                            aintAPInvoiceIDs, _
                                            aintAPTransactionDetailIDs, _
                                            aintARInvoiceIDs, _
                                            aintARTransactionDetailIDs, _
                                            pobjUser.UserName)

                'check for errors
                For Each objInvoiceExport In dsExports.Tables("InvoiceExports").Rows
                    ' The filter expression is built by concatenating the export's ID, for example
                    ' "InvoiceExportID = 42", and returns that export's error rows.
                    drInvoiceExportDetailErrors = dsExports.Tables("InvoiceExportDetailErrors").Select("InvoiceExportID = " & objInvoiceExport("InvoiceExportID"))

                    If drInvoiceExportDetailErrors.Length > 0 Then
                        'get off the errors
                        strExportErrors = strExportErrors & "The following errors ocurred while generating exports for " & objInvoiceExport("ContentType") & vbNewLine
                        For Each drInvoiceExportDetailError In drInvoiceExportDetailErrors
                            strExportErrors = strExportErrors & drInvoiceExportDetailError("ErrorDescription") & vbNewLine
                        Next
                        strExportErrors = strExportErrors & vbNewLine
                    End If
                Next

                If strExportErrors <> "" Then 'we have errors
                    Throw New Exception(strExportErrors)
                End If
            Catch ex As Exception
                ' Both reported errors and exceptions from the service end here: the whole batch
                ' is deleted and the message is wrapped. If the delete itself throws, that
                ' exception goes straight to the outer Catch instead of the wrapped message.
                oInvoices.DeleteInvoiceExportBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportBatchID, pobjUser.UserName)
                Throw New Exception("The following error(s) occured while creating the exports." & vbNewLine & _
                                    "The entire export batch has been undone." & vbNewLine & vbNewLine & _
                                    ex.Message)
            End Try

            'create physical export files
            objExport = New frmInvoiceExport
            objExport.MdiParent = pfrmMDIMain
            objExport.Show()

            Try
                For Each objInvoiceExport In dsExports.Tables("InvoiceExports").Rows
                    ' CreateFile gets the export ID and the normalized folder; each non-empty path
                    ' it returns is kept so it can be deleted if a later export fails.
                    alstrExportFiles = DirectCast(objExport, frmInvoiceExport).CreateFile(objInvoiceExport("InvoiceExportID"), txtSaveFolder.Text, True)
                    For Each strExportFile In alstrExportFiles
                        If strExportFile <> "" Then colExportFilesToCleanUp.Add(strExportFile)
                    Next
                Next
            Catch ex As Exception
                ' Under Option Compare Text this matches the XML type regardless of case; the
                ' batch is kept and only the error is reported.
                If strFileType = "Quickbooks XML" Then
                    'since Quickbooks XML export is a web service call and not really creating physical files, 
                    'there is nothing to undo if errors occured.
                    'transactions that were successfully posted to Quickbooks are really posted.
                    Throw New Exception("The following error(s) occured while creating the export files." & vbNewLine & _
                                        "Successful transactions have been applied to your system." & vbNewLine & vbNewLine & _
                                        ex.Message)
                Else
                    ' For file-based types the batch is deleted and every file already written is
                    ' removed; only paths returned by CreateFile calls that finished are in the
                    ' collection.
                    oInvoices.DeleteInvoiceExportBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportBatchID, pobjUser.UserName)
                    'clean up physical files
                    Try
                        For Each strExportFile In colExportFilesToCleanUp
                            If System.IO.File.Exists(strExportFile) Then System.IO.File.Delete(strExportFile)
                        Next
                    Catch
                        'ignore errors
                    End Try
                    Throw New Exception("The following error(s) occured while creating the export files." & vbNewLine & _
                                        "The entire export batch has been undone." & vbNewLine & vbNewLine & _
                                        ex.Message)
                End If

            End Try

            ' On success the file-writing form is closed and replaced by a form showing the new
            ' batch.
            objExport.Close()

            'show new export batch
            objExport = New frmInvoiceExportBatch
            objExport.MdiParent = pfrmMDIMain
            DirectCast(objExport, frmInvoiceExportBatch).InvoiceExportBatchID = intInvoiceExportBatchID
            objExport.Show()

            'refresh remaining items available for export
            RefreshScreen()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            ' objExport is either the file-writing form or the batch form, depending on where the
            ' failure happened; closing it is best-effort.
            If objExport IsNot Nothing Then
                Try
                    objExport.Close()
                Catch
                    'do nothing
                End Try
            End If
        Finally
            oInvoices = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' ItemCheck fires before the item's Checked state changes, so the pending change is passed to
    ''' RefreshTotal as the item index plus Add or Subtract.
    ''' </summary>
    Private Sub tflvw_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
                       Handles tflvwAPInvoices.ItemCheck, tflvwAPPayments.ItemCheck, _
                       tflvwARInvoices.ItemCheck, tflvwARReceipts.ItemCheck

        Dim intItemIndex As Integer
        Dim strAddOrSubtract As String

        Try
            ' Skips programmatic check changes made while Populating is set; the code making those
            ' changes recomputes the total itself.
            If Populating Then Exit Sub

            intItemIndex = e.Index

            ' Any new state other than Checked, including Indeterminate, counts as a subtraction.
            If e.NewValue = CheckState.Checked Then
                strAddOrSubtract = "Add"
            Else
                strAddOrSubtract = "Subtract"
            End If

            RefreshTotal(sender.name, CStr(intItemIndex), strAddOrSubtract)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Sums the amount column of every checked row in the named list view, then applies the pending
    ''' change for the item at intItemIndex, and shows the result in that list's total label.
    ''' </summary>
    Private Sub RefreshTotal(ByVal strListView As String, ByVal intItemIndex As String, ByVal strAddOrSubtract As String)

        Dim tflvwListView As ctlTFListview
        Dim objListViewItem As ListViewItem
        Dim lblLabel As Label
        Dim decTotal As Decimal
        Dim strAmountFieldName As String
        Dim drInvoice As DataRow

        Try
            decTotal = 0

            ' AP and AR invoices total InvoiceAmount, while payments and receipts total
            ' PaymentAmount, taken from the bound data row rather than the displayed text.
            Select Case strListView
                Case "tflvwAPInvoices"
                    tflvwListView = tflvwAPInvoices
                    lblLabel = lblSelectedTotalAPInvoices
                    strAmountFieldName = "InvoiceAmount"
                Case "tflvwAPPayments"
                    tflvwListView = tflvwAPPayments
                    lblLabel = lblSelectedTotalAPPayments
                    strAmountFieldName = "PaymentAmount"
                Case "tflvwARInvoices"
                    tflvwListView = tflvwARInvoices
                    lblLabel = lblSelectedTotalARInvoices
                    strAmountFieldName = "InvoiceAmount"
                Case "tflvwARReceipts"
                    tflvwListView = tflvwARReceipts
                    lblLabel = lblSelectedTotalARReceipts
                    strAmountFieldName = "PaymentAmount"
            End Select

            For Each objListViewItem In tflvwListView.Items
                ' GetItem looks up the item's data row by the key stored in its Tag.
                drInvoice = tflvwListView.GetItem(objListViewItem.Tag)

                If objListViewItem.Checked Then
                    decTotal = decTotal + CDec(drInvoice(strAmountFieldName))
                End If

                'include the change from the itemcheck event that hasn't been applied yet
                If objListViewItem.Index = CDbl(intItemIndex) Then
                    If strAddOrSubtract = "Subtract" Then
                        decTotal = decTotal - CDec(drInvoice(strAmountFieldName))
                    Else
                        decTotal = decTotal + CDec(drInvoice(strAmountFieldName))
                    End If
                End If

            Next

            ' "Currency" formatting follows the current culture's currency symbol and decimals.
            lblLabel.Text = Format(decTotal, "Currency")


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objListViewItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Total without a pending change: -1 is converted to the string "-1" and never equals an item
    ''' index, so only the current check states count.
    ''' </summary>
    Private Sub RefreshTotal(ByVal strListView As String)
        RefreshTotal(strListView, -1, "")
    End Sub

#End Region
    Private Sub frmExportInvoices_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'if user hits F5 on this form, then refresh

        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            ' F5 reloads only the ticked categories, as RefreshScreen does everywhere else.
            RefreshScreen()
        End If

    End Sub

    Private Sub lnkBrowseSaveFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseSaveFolder.LinkClicked
        'get save to folder

        Try

            ' The dialog is owned by the MDI main form; only OK copies the chosen path into the
            ' textbox.
            Select Case dlgSaveFolder.ShowDialog(pfrmMDIMain)
                Case System.Windows.Forms.DialogResult.OK
                    txtSaveFolder.Text = dlgSaveFolder.SelectedPath
                Case System.Windows.Forms.DialogResult.Cancel
                    'do nothing
            End Select

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Ticking the box loads the AP invoice list; unticking it keeps the rows but UpdateUI disables
    ''' the panel, and the export skips the category. Changes made while Populating is set are
    ''' ignored, so the APTransactionBatchID setter is not reloaded twice.
    ''' </summary>
    Private Sub chkAPInvoices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAPInvoices.CheckedChanged

        If Not Populating Then
            If chkAPInvoices.Checked Then GetAPInvoices()
            UpdateUI()
        Else
            'do nothing
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as chkAPInvoices_CheckedChanged, for the AP payments list.
    ''' </summary>
    Private Sub chkAPPayments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAPPayments.CheckedChanged

        If Not Populating Then
            If chkAPPayments.Checked Then GetAPPayments()
            UpdateUI()
        Else
            'do nothing
        End If


    End Sub

    ''' <summary>
    ''' Same pattern as chkAPInvoices_CheckedChanged, for the AR invoices list.
    ''' </summary>
    Private Sub chkARInvoices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkARInvoices.CheckedChanged

        If Not Populating Then
            If chkARInvoices.Checked Then GetARInvoices()
            UpdateUI()
        Else
            'do nothing
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as chkAPInvoices_CheckedChanged, for the AR receipts list.
    ''' </summary>
    Private Sub chkARReceipts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkARReceipts.CheckedChanged

        If Not Populating Then
            If chkARReceipts.Checked Then GetARReceipts()
            UpdateUI()
        Else
            'do nothing
        End If

    End Sub

    ''' <summary>
    ''' Asks for a check set ID and applies it through the APTransactionBatchID setter, which locks
    ''' and reloads all four categories.
    ''' </summary>
    Private Sub lnkGetAPTransactionBatch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAPTransactionBatch.LinkClicked
        Dim strAPTransactionBatchID As String

        'get aptransaction batch id to get the exports for all the transactions in that batch
        strAPTransactionBatchID = InputBox("Enter Check Set ID", pstrMsgBoxTitle)

        ' Cancel or an empty entry returns "" and changes nothing; IsNumeric also accepts
        ' decimals, and CInt rounds them, so "12.7" loads check set 13.
        If strAPTransactionBatchID <> "" AndAlso IsNumeric(strAPTransactionBatchID) Then APTransactionBatchID = CInt(strAPTransactionBatchID)

    End Sub
End Class
