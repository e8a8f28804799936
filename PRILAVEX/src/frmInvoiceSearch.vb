' Lets the user filter invoices by bill-to and remit-to contact, dates, invoice number, load ID,
' PRO number, print status and balance, then runs the remote invoice query on a background
' delegate while a progress form is shown and messages are pumped until the callback flags
' completion. Results load into the list view, where activating a row either opens an invoice form
' or, when a ReturnForm is set, hands the invoice ID back to it. Checked rows can be printed as
' one batch. Contact codes are resolved through the ContactID setter, which fills whichever
' contact pair mstrContactType names, so that field must be set before ContactID is assigned.
' Option Compare Text makes the string comparisons below, such as the print-status and
' invoice-type checks, case-insensitive.
Option Compare Text

Public Class frmInvoiceSearch

    ''' <summary>
    ''' Chooses which pair of boxes and which ID field the ContactID setter writes; "BillTo" and
    ''' "BillAs" are the only values it acts on, and any other value leaves both pairs untouched.
    ''' </summary>
    Private mstrContactType As String

    ''' <summary>
    ''' Holds 0 when no bill-to contact is chosen; the value is passed as-is to the invoice query.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Set by TextChanged and cleared on Enter and at the end of Leave, so Leave only looks up a
    ''' code that was typed since the box got focus.
    ''' </summary>
    Private mbBillToCodeModified As Boolean

    Private mintBillAsContactID As Integer
    Private mbBillAsCodeModified As Boolean

    ''' <summary>
    ''' Written by SearchComplete on the callback thread and read by Search once mbSearchComplete
    ''' turns True.
    ''' </summary>
    Private mobjDSSearch As DataSet
    Private mbSearchComplete As Boolean
    ''' <summary>
    ''' Identifies the latest search; a callback whose AsyncState is not this exact object belongs
    ''' to an older search and is ignored.
    ''' </summary>
    Private mobjSearchToken As Object

    ''' <summary>
    ''' Stored by SetPrintParameters and read when the print batch is sent to the main form.
    ''' </summary>
    Private mbPrintConsolidatedInvoice As Boolean
    Private mbPrintPreview As Boolean

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Looks the contact up by ID through the remote IContacts service and shows its code and name
    ''' in the pair chosen by mstrContactType. An ID with no matching row produces a message and is
    ''' treated as 0, so the ID field and both boxes are cleared. Assigning 0 skips the lookup and
    ''' clears the pair. The Finally block always marks the form modified and refreshes the UI, so
    ''' Enter is bound to Find after any contact change, even a failed one.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim DT As DataTable

            Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                'ingnore blanks
                If Value <> 0 Then
                    'get contact info
                    DT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact _
                        (pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    If DT.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        Value = 0
                    End If
                End If

                ' The two Else branches read DT safely because a nonzero Value can only reach them
                ' after a row was found.
                Select Case mstrContactType
                    Case "BillTo"
                        'if the ID is 0 then just clear out the code and name display
                        mintBillToContactID = Value
                        If mintBillToContactID = 0 Then
                            txtBillToCode.Text = ""
                            txtBillToName.Text = ""
                        Else
                            txtBillToCode.Text = Nz(DT.Rows(0)("ContactCode"))
                            txtBillToName.Text = Nz(DT.Rows(0)("ContactName"))
                        End If
                    Case "BillAs"
                        'if the ID is 0 then just clear out the code and name display
                        mintBillAsContactID = Value
                        If mintBillAsContactID = 0 Then
                            txtBillAsCode.Text = ""
                            txtBillAsName.Text = ""
                        Else
                            txtBillAsCode.Text = Nz(DT.Rows(0)("ContactCode"))
                            txtBillAsName.Text = Nz(DT.Rows(0)("ContactName"))
                        End If
                End Select

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If DT IsNot Nothing Then DT.Dispose()
                'we don't consider these PV's to be editable, so the modified flag gets set
                'when ANYTHING on the form is modified, but these parent values don't get
                'stored until the invoice is saved
                Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the nine result columns; each call gives the bound field name, the caption, the
    ''' width in pixels, the alignment and a format key such as "Currency" or "TFDateTime".
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwResults
            .TFClear()
            .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("InvoiceTypeDescription", "Type", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("InvoiceBalance", "Balance", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("InvoicePrintBatchDate", "Printed", 100, HorizontalAlignment.Left, "TFDateTime")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
        End With

    End Sub


    ''' <summary>
    ''' While the form is modified, Enter runs Find; Cancel shows only when the form is used as a
    ''' picker with a ReturnForm.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        Me.AcceptButton = IIf(Modified, lnkFind, Nothing)

        lnkCancel.Visible = (ReturnForm IsNot Nothing)

    End Sub

    ''' <summary>
    ''' Both pick links share this handler and tell them apart by the sender's Name. mstrContactType
    ''' is set before the modal search opens, so any ContactID assignment made while the dialog is
    ''' up lands in the matching pair. The child form is disposed in Finally even when ShowDialog
    ''' throws.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillAsCode.LinkClicked, lnkGetBillToCode.LinkClicked
        ' start child contact search form
        Dim frm As frmContactSearch

        Try
            frm = New frmContactSearch
            frm.ReturnForm = Me
            If sender.name = "lnkGetBillAsCode" Then
                frm.ContactType = ""
                mstrContactType = "BillAs"
            ElseIf sender.name = "lnkGetBillToCode" Then
                frm.ContactType = ""
                mstrContactType = "BillTo"
            End If
            frm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frm IsNot Nothing Then frm.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the callback thread when the background GetInvoices call ends. EndInvoke returns the
    ''' DataSet or rethrows the remote exception into the Catch. Both paths drop the outcome if a
    ''' newer search has replaced mobjSearchToken. Otherwise they store the result, or Nothing on
    ''' failure, before setting mbSearchComplete, so the polling loop in Search never sees
    ''' completion without the result in place.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As IAsyncResult)

        'asynch delegate
        Dim DeleMethod As clsAsyncBOCalls.GetInvoicesDelegate

        Try
            'retrieve our delegate from the IAsyncResult object
            DeleMethod = CType( _
             CType(ar, System.Runtime.Remoting.Messaging.AsyncResult). _
             AsyncDelegate, clsAsyncBOCalls.GetInvoicesDelegate _
            )

            'our variable is now equal to the retrieved dataset
            Dim objDS As DataSet = DeleMethod.EndInvoke(ar)
            ' The token is checked after EndInvoke, so EndInvoke is still called for stale
            ' searches.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            mobjDSSearch = objDS

            mbSearchComplete = True


        Catch ex As Exception
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            ShowErrorMsg(ex, False)

            mobjDSSearch = Nothing
            mbSearchComplete = True

        End Try

    End Sub

    ''' <summary>
    ''' Starts the query asynchronously, shows frmSearchProgress and pumps messages until the
    ''' callback finishes or the user cancels, then binds the returned table to the list.
    ''' </summary>
    Private Sub Search()

        Dim DT As DataTable
        Dim intBalanceDue As Integer

        Dim frmProgress As New frmSearchProgress

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Focus may still be in a code box whose Leave has not fired, so the typed code is
            ' resolved here first; otherwise the search would run with the old contact ID.
            If Me.ActiveControl Is txtBillAsCode Then txtContactCode_Leave(txtBillAsCode, New System.EventArgs)
            If Me.ActiveControl Is txtBillToCode Then txtContactCode_Leave(txtBillToCode, New System.EventArgs)

            'What are we looking for
            Select Case cboPrintStatus.Text
                ' The print-status choice becomes the integer argument: "Printed" gives -1, "Not
                ' Printed" gives 0, and the blank entry or any other text gives 1.
                Case "Printed"
                    intBalanceDue = -1
                Case "Not Printed"
                    intBalanceDue = 0
                Case Else
                    intBalanceDue = 1
            End Select

            'Get Invoice record
            mbSearchComplete = False
            ' A fresh token makes any callback from an earlier, unfinished search fail the
            ' identity check in SearchComplete.
            mobjSearchToken = New Object

            ' In the call that follows, the subscriber argument is the user's SubscriberID only
            ' when optSearchInSubscriber is checked and 0 otherwise, and the token travels as the
            ' AsyncState that SearchComplete compares.
            Dim DeleMethod As New clsAsyncBOCalls.GetInvoicesDelegate(AddressOf (New clsAsyncBOCalls).GetInvoices)

            'this delegate is applied to our SearchComplete subroutine when
            'the thread begins execution
            Dim AsynchCallback As System.AsyncCallback = New System.AsyncCallback(AddressOf SearchComplete)

            'Execute the asynchronous call
            'providing the callback function and the state object
            DeleMethod.BeginInvoke(pRequestSettings, pobjUser.CompanyID, IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), _
                0, 0, chkReturnCharges.Checked, _
                chkReturnCosts.Checked, mintBillToContactID, mintBillAsContactID, datInvoiceDateFrom.IntValue, _
                datInvoiceDateTo.IntValue, txtInvoiceNumber.Text, _
                0, 0, chkBalanceDueOnly.Checked, intBalanceDue, _
                tfdecLoadID.Value, txtPRONumber.Text, pobjUser.UserName, AsynchCallback, mobjSearchToken)

            'set its window parent
            With frmProgress
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus()
                .StartProgressBar()

                'Does nothing but allows form controls to be available
                Do
                    ' DoEvents keeps the form and the progress form's cancel control responsive
                    ' while this thread waits on the flag set by SearchComplete.
                    System.Windows.Forms.Application.DoEvents()
                Loop Until mbSearchComplete = True OrElse frmProgress.Canceled

                'if cancelled, the progress bar's Canceled property is set
                .Close()
            End With

            'make sure it wasn't cancelled and did not fail
            If mbSearchComplete = False OrElse mobjDSSearch Is Nothing Then Exit Sub

            ' Reached only when the search finished with a DataSet; a cancel leaves
            ' mbSearchComplete False, and a failure leaves mobjDSSearch Nothing.
            DT = mobjDSSearch.Tables(0)

            'load into listview and display 
            With tflvwResults
                ' Headers are rebuilt before binding, and InvoiceID is the key column, which
                ' GetItem later uses to find rows by each item's Tag.
                SetupColumnHeaders()
                .SetDataTable(DT, "InvoiceID")
                'hilite the first one in list
                With .Items
                    If .Count() > 0 Then
                        .Item(0).Selected = True
                        tflvwResults.Focus()
                        ' Modified is cleared only when rows came back, so after an empty result
                        ' Enter still runs Find.
                        Modified = False
                    End If
                End With
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If DT IsNot Nothing Then DT.Dispose()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            UpdateUI()
        End Try

    End Sub

   

    Private Sub lnkFind_LinkClicked( _
        ByVal eventSender As System.Object, _
        ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs _
        ) Handles lnkFind.LinkClicked

        Search()

    End Sub

    ''' <summary>
    ''' Resets both contact selections, fills the print-status list with a blank "any" entry
    ''' selected, and lays out the columns before the first search.
    ''' </summary>
    Private Sub InitializeForm()

        Try
            TFInitializeForm()


            mstrContactType = ""

            mintBillAsContactID = 0
            mbBillAsCodeModified = False
            mintBillToContactID = 0
            mbBillToCodeModified = False

            With cboPrintStatus
                .Items.Add("")
                .Items.Add("Printed")
                .Items.Add("Not Printed")
                .SelectedIndex = 0
            End With

            'headers get cleared out when datatable is set, so we have to rebuild each time
            SetupColumnHeaders()
            'set multiselect here so header control is not treated as an item
            tflvwResults.MultiSelect = True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        OpenInvoice()
    End Sub

    ''' <summary>
    ''' Reads the type and ID from the data row behind the first selected item, whose Tag holds the
    ''' InvoiceID key. Standalone, it opens a new MDI invoice form for that type. As a picker, it
    ''' passes the ID to ReturnForm and sets DialogResult to OK, which closes the modal search. The
    ''' new form is disposed only when an exception occurred, since a shown form must stay alive.
    ''' </summary>
    Private Sub OpenInvoice()
        Dim frmInv As frmInvoice
        Dim intInvoiceID As Integer
        Dim bMustDispose As Boolean

        Try
            bMustDispose = False

            Dim DR As DataRow = tflvwResults.GetItem(CStr(tflvwResults.SelectedItems(0).Tag))

            Dim strInvoiceType As String = CStr(DR.Item("InvoiceType"))
            intInvoiceID = DR.Item("InvoiceID")

            If ReturnForm Is Nothing Then
                frmInv = New frmInvoice(strInvoiceType)
                frmInv.MdiParent = pfrmMDIMain
                frmInv.InvoiceID = intInvoiceID
                frmInv.Show()
            Else
                'if used as returnform, send back the selected invoiceID
                ReturnForm.InvoiceID = intInvoiceID
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            bMustDispose = True
        Finally
            If bMustDispose AndAlso frmInv IsNot Nothing Then
                frmInv.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Any edit, including text set from code, marks the matching code box as changed.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged, txtBillAsCode.TextChanged

        If sender Is txtBillToCode Then
            mbBillToCodeModified = True
        ElseIf sender Is txtBillAsCode Then
            mbBillAsCodeModified = True
        End If


    End Sub

    ''' <summary>
    ''' Stretches the frame and list to the client area and moves the links with them. For example,
    ''' with a client width of 800 and fraMain.Left of 8, the frame becomes 784 wide; with a list
    ''' Left of 8, the list becomes 768 wide, and Find sits 8 pixels in from the frame's right edge.
    ''' Each axis is adjusted only when ResizeFormWidth or ResizeFormHeight is at least the form's
    ''' minimum size.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        'this event gets called before our controls are initialized,
        'so we check for that possibility here, and then do our
        'resizing tricks
        Try
            MyBase.OnResize(e)
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)

                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)

                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
                lnkCancel.Left = lnkFind.Left
            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8

                ' Leaves 25 pixels under the list for the Select All and Deselect All links, which
                ' are placed 5 pixels below it.
                tflvwResults.Height = fraMain.Height - 25 - tflvwResults.Top

                lnkSelectAll.Top = tflvwResults.Top + tflvwResults.Height + 5
                lnkDeselectAll.Top = lnkSelectAll.Top
            End If
        Catch ex As Exception
            'swallow for now
        End Try
    End Sub

    ''' <summary>
    ''' Starting each visit to a code box unmodified means that merely tabbing through it triggers
    ''' no lookup on Leave.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter, txtBillAsCode.Enter

        If sender Is txtBillToCode Then
            mbBillToCodeModified = False
        ElseIf sender Is txtBillAsCode Then
            mbBillAsCodeModified = False
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the code changed since Enter. A blank code clears the contact through
    ''' ContactID = 0. A typed code is looked up under the search-context subscriber; if it is not
    ''' found, the ID and both boxes are cleared and focus returns to the code box. If it is found,
    ''' the row's ContactID goes through the ContactID setter, which reloads the contact by ID and
    ''' writes the stored code and name. Search also calls this directly before querying.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave, txtBillAsCode.Leave

        Dim DT As DataTable
        Dim bModified As Boolean
        Dim objText, objName As System.Windows.Forms.TextBox

        Try
            If sender Is txtBillToCode Then
                bModified = mbBillToCodeModified
                objText = txtBillToCode
                objName = txtBillToName
            ElseIf sender Is txtBillAsCode Then
                bModified = mbBillAsCodeModified
                objText = txtBillAsCode
                objName = txtBillAsName
            Else
                Exit Sub
            End If
            If bModified Then
                'Clear fields if something is deleted
                If Trim(objText.Text) = "" Then
                    If sender Is txtBillToCode Then
                        mstrContactType = "BillTo"
                        ContactID = 0
                    ElseIf sender Is txtBillAsCode Then
                        mstrContactType = "BillAs"
                        ContactID = 0
                    End If
                Else
                    'Retrieve contact by contact code if new code is entered
                    DT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, _
                        pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, objText.Text).Tables(0)


                    If DT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        If sender Is txtBillToCode Then
                            mintBillToContactID = 0
                        ElseIf sender Is txtBillAsCode Then
                            mintBillAsContactID = 0
                        End If

                        ' Clearing the text fires TextChanged and sets the flag again; the Finally
                        ' reset of both flags undoes that, so the next Leave does not look up a
                        ' blank code.
                        objText.Text = ""
                        objName.Text = ""
                        objText.Focus()
                    Else
                        If sender Is txtBillToCode Then
                            mstrContactType = "BillTo"
                        ElseIf sender Is txtBillAsCode Then
                            mstrContactType = "BillAs"
                        End If
                        Me.ContactID = DT.Rows(0)("ContactID")
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbBillToCodeModified = False
            mbBillAsCodeModified = False
            objText = Nothing
            objName = Nothing
            If DT IsNot Nothing Then DT.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Modified is cleared before the base handler runs, so the base class sees the form as
    ''' unmodified while it closes.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Only stores the two choices; they take effect on the next print of a batch.
    ''' </summary>
    Public Sub SetPrintParameters(ByVal bPrintConsolidatedInvoice As Boolean, ByVal bPreview As Boolean)
        Try
            mbPrintConsolidatedInvoice = bPrintConsolidatedInvoice
            mbPrintPreview = bPreview

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the IDs of the checked rows, asks for print options through a modal
    ''' frmPrintInvoice, creates a print batch on the server, and prints it through the main form.
    ''' Validation errors are thrown into the outer Catch and shown to the user. If printing reports
    ''' False or throws, the new batch is deleted so it is not left unprinted, and the inner Catch
    ''' shows no message.
    ''' </summary>
    Private Sub lnkPrintSelected_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnkPrintSelected.LinkClicked

        Dim lngInvoiceID() As Integer
        Dim lngInvoicePrintBatchID As Integer
        Dim lvwitem As System.Windows.Forms.ListViewItem
        Dim objInvoice As BridaLin.IInvoices
        Dim frmPrintInvoice As New frmPrintInvoice
        Dim intIndex As Integer

        Dim bAPCheck As Boolean = False
        Dim bARCheck As Boolean = False

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' make sure at least one item is selected
            If (tflvwResults.CheckedItems.Count = 0) Then
                Throw New Exception("You must select at least one invoice for printing.")
            Else
                ' The array is sized to the number of checked items, so it holds one ID per
                ' checked row in checked order.
                ReDim lngInvoiceID(tflvwResults.CheckedItems.Count - 1)
                intIndex = 0

                'create array of selected invoices to minimize Interface calls from BO

                For Each lvwitem In tflvwResults.CheckedItems
                    lngInvoiceID(intIndex) = CInt(lvwitem.Tag)
                    With tflvwResults.GetItem(CStr(lvwitem.Tag))
                        ' Mixing types is caught as soon as both flags are set; for example, with
                        ' a Charge row checked first and a Cost row second, the second pass throws
                        ' before any batch is created.
                        If .Item("InvoiceType") = "Charge" Then
                            bARCheck = True
                        End If
                        If .Item("InvoiceType") = "Cost" Then
                            bAPCheck = True
                        End If

                        If (bARCheck = True) And (bAPCheck = True) Then
                            Throw New Exception("Cannot print A/R and A/P invoices in the same batch.")
                        End If
                    End With
                    intIndex += 1
                Next

            End If

            frmPrintInvoice.ReturnForm = Me

            ' Cancelling the options dialog exits before anything is created; the Finally block
            ' still disposes the dialog and restores the cursor.
            If frmPrintInvoice.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            objInvoice = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)

            'create an invoice print batch
            lngInvoicePrintBatchID = objInvoice.CreateInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, lngInvoiceID, pobjUser.UserName)

            Try

                ' print the batch
                If pfrmMDIMain.PrintInvoicePrintBatch(lngInvoicePrintBatchID, mbPrintConsolidatedInvoice, _
                    mbPrintPreview, False, False) Then
                Else
                    ' print failed
                    Throw New Exception("Print failed.")
                End If

            Catch ex As Exception
                objInvoice.DeleteInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, _
                    pobjUser.SubscriberID, lngInvoicePrintBatchID, pobjUser.UserName)
            End Try


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            objInvoice = Nothing
            lvwitem = Nothing
            If frmPrintInvoice IsNot Nothing Then frmPrintInvoice.Dispose()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Checks every row. Populating stays True for the whole loop and is reset after UpdateUI in
    ''' Finally, even if an error occurs.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked

        Try
            Populating = True

            Dim intIndex As Integer

            With Me.tflvwResults
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = True
                Next
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            Populating = False
        End Try
    End Sub

    ''' <summary>
    ''' Unchecks every row, with the same Populating bracket and reset order as Select All.
    ''' </summary>
    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked


        Try
            Populating = True

            Dim intIndex As Integer

            With Me.tflvwResults
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = False
                Next
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            Populating = False
        End Try
    End Sub

  
End Class
