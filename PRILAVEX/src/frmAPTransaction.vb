' Shows one accounts-payable payment, fetched from the remote IInvoices service, as a read-only
' MDI child form with its header fields, paid invoices and detail lines. Setting APTransactionID
' drives everything: it refuses a second window for the same nonzero ID, loads the dataset, fills
' the text boxes and both list views, then runs UpdateUI and OnResize. Printing, deleting or
' voiding, and deleting a detail line each end by assigning APTransactionID its current value,
' which reloads from the server. UpdateUI and the action methods use the text boxes (payment type,
' printed date, void status, batch IDs) as the form's state, so a load must fill them before those
' run.
Option Compare Text
Option Explicit On

Imports System.ComponentModel
Imports BridaLin
Imports PRILAVEXNameSpace

Partial Public Class frmAPTransaction
    Inherits frmTFBase

    ''' <summary>
    ''' Permission flags set by the caller after construction; UpdateUI combines this one with a
    ''' loaded ID to enable File.Print.
    ''' </summary>
    Public CanPrintAPCheck As Boolean
    ''' <summary>
    ''' UpdateUI enables File.Delete only when this is set, the form is not read-only and an ID is
    ''' loaded.
    ''' </summary>
    Public CanDeleteAPTransaction As Boolean 'Used to show delete link
    ''' <summary>
    ''' Checked by the Delete-key handler on tflvwDetails; InitializeForm never sets it, so it stays
    ''' False unless the caller sets it.
    ''' </summary>
    Public CanDeleteAPTransactionDetails As Boolean 'Used to show delete link

    ''' <summary>
    ''' Zero means nothing is loaded yet; it is only ever set from the row the server returns.
    ''' </summary>
    Private mintAPTransactionID As Integer

    ''' <summary>
    ''' InitializeForm must run after InitializeComponent so the base initialization sees the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' The getter just returns the stored ID; the setter performs the whole load, so assigning the
    ''' same value again is how the form refreshes itself.
    ''' </summary>
    Public Property APTransactionID() As Integer
        Get
            Return (mintAPTransactionID)
        End Get
        Set(ByVal Value As Integer)
            Dim blnError As Boolean
            Dim dstTemp As DataSet
            Dim drwTemp As DataRow

            Try

                'Check to see if form is already open (except for objects with no ID yet assigned)
                If Value <> 0 And Value <> mintAPTransactionID Then
                    ' Because the check is skipped when Value equals the current ID, reloads after
                    ' print, void or detail deletion never trip over this form itself.
                    For Each frmTemp As Form In basFormUtilities.Forms
                        If Not frmTemp Is Me Then
                            If frmTemp.Name = "frmAPTransaction" Then
                                If CType(frmTemp, frmAPTransaction).APTransactionID = Value Then
                                    ' The form disposes itself before throwing, so a caller that
                                    ' catches this error is left with a disposed instance.
                                    Dispose()
                                    Throw (New Exception("This A/P transaction is already open."))
                                End If
                            End If
                        End If
                    Next
                End If

                'Load detail level tables in schema
                dstTemp = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices). _
                        GetAPTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, True, basMain.pobjUser.UserName)
                ' When no row comes back the fields keep their previous contents and
                ' mintAPTransactionID is not changed.
                If dstTemp.Tables("APTransactions").Rows.Count = 0 Then
                    Throw (New Exception("A/P transaction not found."))
                End If

                drwTemp = dstTemp.Tables("APTransactions").Rows(0)
                ' Nz turns a DBNull ID into 0, which UpdateUI treats as "nothing loaded".
                mintAPTransactionID = CType(basMain.Nz(drwTemp("APTransactionID"), 0), Integer)

                txtAPTransactionID.Text = basMain.Nz(drwTemp("APTransactionID"))
                If IsDBNull(drwTemp("PaymentDateInt")) Then
                    txtPaymentDate.Text = ""
                Else
                    ' The payment date arrives as an integer and is turned into a Date by
                    ' ConvertIntegerToDate before formatting; a null date leaves the box empty.
                    txtPaymentDate.Text = FormatDateTime(ConvertIntegerToDate(CType(drwTemp("PaymentDateInt"), Integer)), DateFormat.GeneralDate)
                End If
                ' A null amount becomes 0 and is formatted with the current culture's currency
                ' symbol.
                txtPaymentAmount.Text = Format(basMain.Nz(drwTemp("PaymentAmount"), 0), "Currency")
                txtPaymentType.Text = basMain.Nz(drwTemp("PaymentType"))
                txtPaymentNumber.Text = basMain.Nz(drwTemp("PaymentNumber"))

                txtAgentName.Text = basMain.Nz(drwTemp("AgentContactName"))

                If IsDBNull(drwTemp("CreatedDate")) Then
                    txtCreatedDate.Text = ""
                Else
                    txtCreatedDate.Text = FormatDateTime(CType(drwTemp("CreatedDate"), Date), DateFormat.GeneralDate)
                End If

                If IsDBNull(drwTemp("PrintedDate")) Then
                    txtPrintedDate.Text = ""
                Else
                    txtPrintedDate.Text = FormatDateTime(CType(drwTemp("PrintedDate"), Date), DateFormat.GeneralDate)
                End If
                ' Any non-empty void status counts as voided in PrintAPTransaction and
                ' DeleteAPTransaction.
                txtIsVoided.Text = basMain.Nz(drwTemp("VoidStatus"))

                ' Both batch ID boxes decide in UpdateUI whether their links are enabled, and the
                ' link handlers convert this text back with CInt.
                txtAPTransactionBatchID.Text = basMain.Nz(drwTemp("APTransactionBatchID"))
                txtAPTransactionPrintBatchID.Text = basMain.Nz(drwTemp("APTransactionPrintBatchID"))
                drwTemp = Nothing

                'List Views
                SetupColumnHeaders("tflvwInvoices")
                tflvwInvoices.SetDataTable(dstTemp.Tables("APTransactionInvoices"), New String() {"InvoiceID"})

                SetupColumnHeaders("tflvwDetails")
                tflvwDetails.SetDataTable(dstTemp.Tables("APTransactionDetails"), New String() {"APTransactionDetailID"})

            Catch Ex As Exception
                ' The flag keeps UpdateUI and OnResize from running after a failed load; the
                ' exception still reaches the caller.
                blnError = True
                Throw (Ex)
            Finally
                If Not blnError Then
                    UpdateUI()
                    OnResize(New EventArgs)
                End If

            End Try

        End Set
    End Property

#End Region

#Region "Routines"

    ''' <summary>
    ''' Prints this one payment by wrapping it in a new server-side print batch, printing that batch
    ''' through the main window, and reloading so the printed date and print batch ID show.
    ''' </summary>
    Public Sub PrintAPTransaction()

        Dim idarAPTransactions(0) As Integer
        Dim objInvoices As BridaLin.IInvoices

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Option Compare Text makes this comparison case-insensitive, so "check" also passes.
            If txtPaymentType.Text <> "Check" Then
                Throw (New Exception("Printing supported only for 'Check' payment type."))
            End If

            Dim intAPTransactionPrintBatchID As Integer
            Dim intResult As MsgBoxResult
            Dim blnPreview As Boolean

            'Ask for preview, or print immediately?
            If IsReadOnly Then
                blnPreview = True
            Else
                ' Yes previews, No prints directly, Cancel stops before anything is created on the
                ' server.
                intResult = MsgBox("Preview first?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
                If intResult = MsgBoxResult.Cancel Then Exit Sub
                If intResult = MsgBoxResult.No Then
                    blnPreview = False
                Else
                    blnPreview = True
                End If
            End If

            ' The printed warning wins: a check that is both printed and voided only shows this
            ' first prompt.
            If txtPrintedDate.Text <> "" Then
                intResult = MsgBox("Warning! This check has been printed before. Continue?", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                If intResult = MsgBoxResult.Cancel Then Exit Sub
            ElseIf txtIsVoided.Text <> "" Then
                intResult = MsgBox("Warning! This check has been voided. Continue?", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                If intResult = MsgBoxResult.Cancel Then Exit Sub
            End If

            ' The batch call takes an array, so a one-element array carries just this transaction.
            idarAPTransactions(0) = mintAPTransactionID
            objInvoices = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            intAPTransactionPrintBatchID = objInvoices.CreateAPTransactionPrintBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, idarAPTransactions, basMain.pobjUser.UserName)

            'Print
            Try
                ' Any failure here deletes the batch just created and is not passed on, so the
                ' reload below still runs.
                If basMain.pfrmMDIMain.PrintAPTransactionPrintBatch(intAPTransactionPrintBatchID, blnPreview, IsReadOnly) = False Then
                    Throw (New Exception("Print failed."))
                End If
            Catch ex As Exception
                objInvoices.DeleteAPTransactionPrintBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intAPTransactionPrintBatchID, 0, basMain.pobjUser.UserName)
            End Try

            ' Reloading picks up the new printed date and print batch ID from the server.
            APTransactionID = mintAPTransactionID

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objInvoices = Nothing

            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Removes an unprinted payment outright and closes the form, or voids a printed check and
    ''' reloads so the void status appears; errors are shown rather than thrown.
    ''' </summary>
    Public Sub DeleteAPTransaction()
        Dim objInvoices As IInvoices

        Try
            objInvoices = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            ' A voided payment is refused. An unprinted payment is deleted, and a printed one is
            ' sent a void request instead.
            If txtIsVoided.Text <> "" Then
                Throw (New Exception("This check has already been voided."))
            ElseIf txtPrintedDate.Text = "" Then
                If MsgBox("Are you sure you want to delete this " & txtPaymentType.Text.ToLower & "?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                If objInvoices.DeleteAPTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintAPTransactionID, basMain.pobjUser.UserName) Then
                    ' The record no longer exists, so the form closes itself.
                    Dispose()
                End If
            Else
                If MsgBox("Are you sure you want to void this check?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                If objInvoices.VoidAPTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintAPTransactionID, basMain.pobjUser.UserName) Then
                    ' Reload so txtIsVoided fills, which makes a second call refuse with "already
                    ' voided".
                    APTransactionID = mintAPTransactionID
                End If
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objInvoices = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Resets the two menu permissions before the base form's own initialization runs.
    ''' </summary>
    Private Sub InitializeForm()

        CanDeleteAPTransaction = False
        CanPrintAPCheck = False

        MyBase.TFInitializeForm()

    End Sub

    ''' <summary>
    ''' Clears the named list view and defines its columns as field name, caption, width, alignment
    ''' and a format tag; an unknown name changes nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)

        Select Case strListView

            Case "tflvwInvoices"
                With tflvwInvoices
                    ' Clearing first keeps repeated loads from stacking duplicate columns.
                    .TFClear()
                    .TFAddColumn("InvoiceID", "Invoice ID", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("TotalPaymentAmount", "Total Paid", 80, HorizontalAlignment.Center, "Currency")
                End With

            Case "tflvwDetails"
                With tflvwDetails
                    .TFClear()
                    .TFAddColumn("APTransactionDetailID", "ID", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRONumber", "PRO #", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("GLCode", "GL Code", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("PostDateInt", "Post Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("AgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                End With

        End Select

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        'The Closing event cannot be cancelled. The Dispose method
        'calls the Closing event which forces a dispose, making it
        'impossible to cancel a close.
        'Therefore, to change the modified state of a form,
        'always use either the Save or Undo methods.
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    ''' <summary>
    ''' Stretches the frame and tab control to the client area and each list view to its tab page,
    ''' but only while the tracked form size is at least the minimum size.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then

                ' Keeps equal margins on both sides: a client width of 800 with fraMain.Left of 8
                ' gives a frame 784 wide.
                fraMain.Width = (ClientSize.Width - (fraMain.Left * 2))
                tabDetails.Width = fraMain.Width
                tflvwInvoices.Width = (pagInvoices.Width - (tflvwInvoices.Left * 2))
                tflvwDetails.Width = (pagDetails.Width - (tflvwDetails.Left * 2))

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then

                ' Leaves an 8-pixel margin under the tab control and under each list view.
                tabDetails.Height = ClientSize.Height - tabDetails.Top - 8
                tflvwInvoices.Height = pagInvoices.Height - tflvwInvoices.Top - 8
                tflvwDetails.Height = pagDetails.Height - tflvwDetails.Top - 8

            End If

        Catch Ex As Exception

        End Try

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' A tab change re-runs layout so the list view on the page now shown is sized against that
    ''' page.
    ''' </summary>
    Private Sub tabDetails_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDetails.SelectedIndexChanged
        OnResize(e)
    End Sub

    ''' <summary>
    ''' Refreshes the main window's menu state, the title and the batch links from the loaded ID and
    ''' the current text box values, then relays out.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        With basMain.pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            ' Print and Delete need both the permission and a loaded ID; New, Open, Save and Undo
            ' are always off because the form only displays data.
            .SetApplicationFunction("File.Print", CanPrintAPCheck And (mintAPTransactionID <> 0))
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", CanDeleteAPTransaction And Not IsReadOnly And (mintAPTransactionID <> 0))
        End With

        If txtPaymentType.Text = "Check" Then
            ' Check titles read as "Check #" then number, date and agent name; other types show
            ' "A/P Transaction ID 57", or just "A/P Transaction" while the ID is 0.
            Me.Text = "Check #" & txtPaymentNumber.Text & " - " & txtPaymentDate.Text & " " & txtAgentName.Text
        Else
            Me.Text = "A/P Transaction" & IIf(mintAPTransactionID = 0, "", " ID " & mintAPTransactionID.ToString)
        End If

        lnkPrintBatch.Enabled = (txtAPTransactionPrintBatchID.Text <> "")
        lnkAPTransactionBatch.Enabled = (txtAPTransactionBatchID.Text <> "")

        OnResize(New EventArgs)

        MyBase.UpdateUI()

    End Sub

    ''' <summary>
    ''' Opens the print batch this payment belongs to as an MDI child; if loading it fails, the
    ''' half-built form is disposed instead of being left hidden.
    ''' </summary>
    Private Sub lnkPrintBatch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintBatch.LinkClicked

        Dim frmAPTransactionPrintBatch As frmAPTransactionPrintBatch
        Dim blnCloseOnError As Boolean

        Try

            If txtAPTransactionPrintBatchID.Text = "" Then
                Throw (New Exception("This invoice does not have a print batch."))
            End If

            ' The variable can still be Nothing if the exception came before construction, which
            ' the Finally block checks.
            blnCloseOnError = False
            frmAPTransactionPrintBatch = New frmAPTransactionPrintBatch
            frmAPTransactionPrintBatch.APTransactionPrintBatchID = CInt(txtAPTransactionPrintBatchID.Text)
            frmAPTransactionPrintBatch.MdiParent = CType(pfrmMDIMain, Windows.Forms.Form)
            frmAPTransactionPrintBatch.Show()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            blnCloseOnError = True
        Finally
            If blnCloseOnError Then
                If Not frmAPTransactionPrintBatch Is Nothing Then
                    frmAPTransactionPrintBatch.Dispose()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the print batch link, for the batch this payment was created in.
    ''' </summary>
    Private Sub lnkAPTransactionBatch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAPTransactionBatch.LinkClicked

        Dim frmAPTransactionBatch As frmAPTransactionBatch
        Dim blnCloseOnError As Boolean

        Try

            If txtAPTransactionBatchID.Text = "" Then
                Throw (New Exception("This a/p transaction was not created in a batch."))
            End If

            blnCloseOnError = False
            frmAPTransactionBatch = New frmAPTransactionBatch
            frmAPTransactionBatch.APTransactionBatchID = CInt(txtAPTransactionBatchID.Text)
            frmAPTransactionBatch.MdiParent = CType(pfrmMDIMain, Windows.Forms.Form)
            frmAPTransactionBatch.Show()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            blnCloseOnError = True
        Finally
            If blnCloseOnError Then
                If Not frmAPTransactionBatch Is Nothing Then
                    frmAPTransactionBatch.Dispose()
                End If
            End If
        End Try

    End Sub

    Private Sub lnkPrintPaymentDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintPaymentDetails.LinkClicked

        Dim colRptParameters As New Collection
        Dim frmTemp As frmRptBase

        Try

            colRptParameters.Add(New BridaLin.clsReportParameter("@APTransactionID", CStr(mintAPTransactionID), "Number"))

            frmTemp = New frmRptBase
            frmTemp.Parameters = colRptParameters
            frmTemp.CategoryDescription = "A/P Transaction"
            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.Show()

        Catch Ex As Exception
            basErrorHandler.ShowErrorMsg(Ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' The Delete key removes one selected detail line after confirmation, when the permission flag
    ''' is set, then reloads the whole transaction.
    ''' </summary>
    Private Sub tflvwDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwDetails.KeyUp

        Try

            If e.KeyCode = Keys.Delete And CanDeleteAPTransactionDetails Then

                ' Multiple or no selections are ignored, so a key press never deletes more than
                ' one line.
                If tflvwDetails.SelectedItems.Count = 1 Then
                    Dim intAPTransactionDetailID As Integer = CType(tflvwDetails.SelectedItems(0).Tag, Integer)
                    ' DefaultButton2 makes No the default answer, and Exit Sub here still runs the
                    ' Finally block's UpdateUI.
                    If MsgBox("Delete this payment and return funds to available status?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                    CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices). _
                                        DeleteAPTransactionDetail(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intAPTransactionDetailID, basMain.pobjUser.UserName)
                    ' Reloading refreshes the amounts and the remaining detail lines after the
                    ' server-side deletion.
                    APTransactionID = mintAPTransactionID
                End If

            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try

    End Sub

#End Region

End Class
