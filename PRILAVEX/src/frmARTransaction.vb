' Shows one A/R transaction, fetched from the remote invoices service, and lets the user delete it
' or one of its payment details. Setting ARTransactionID is the entry point: it refuses an ID
' already open in another form of this kind, loads a DataSet, fills the header text boxes and the
' invoice and detail list views, then calls UpdateUI to set menu state and the caption. The caller
' sets the public delete flags to allow deletion. Option Compare Text makes string tests such as
' the form-name and "Check" comparisons case-insensitive.
Option Compare Text

Imports BridaLin
Imports System.ComponentModel

Public Class frmARTransaction
    Inherits PRILAVEX.frmTFBase

    Public CanDeleteARTransaction As Boolean
    Public CanDeleteARTransactionDetails As Boolean
    Private mintARTransactionID As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        InitializeForm()
    End Sub

    ''' <summary>
    ''' Asks for confirmation using the lowercased receipt type (for example "delete this check?"),
    ''' then deletes on the server. The form is disposed only when the service returns True. Errors
    ''' are shown to the user rather than rethrown.
    ''' </summary>
    Public Sub DeleteARTransaction()
        Dim pobjInvoices As BridaLin.IInvoices

        Try

            pobjInvoices = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))

            If MsgBox("Are you sure you want to delete this " & txtReceiptType.Text.ToLower & "?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            If pobjInvoices.DeleteARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintARTransactionID, pobjUser.UserName) = True Then
                Me.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            pobjInvoices = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Assigning a value reloads the form even when the ID is unchanged; only the duplicate-window
    ''' check is skipped in that case.
    ''' </summary>
    Public Property ARTransactionID() As Integer
        Get
            Return (mintARTransactionID)
        End Get
        Set(ByVal Value As Integer)
            Dim pobjInvoices As BridaLin.IInvoices
            Dim objDS As DataSet
            Dim objDR As DataRow
            Dim objForm As Form
            Dim blnError As Boolean

            Try
                ' Zero or the ID already loaded skips the scan, so a reload of the current
                ' transaction does not find itself as a duplicate.
                If Value <> 0 And Value <> mintARTransactionID Then
                    For Each objForm In Forms
                        If objForm Is Me = False Then
                            If objForm.Name = "frmARTransaction" Then
                                If CType(objForm, frmARTransaction).ARTransactionID = Value Then
                                    ' This new form is disposed before throwing, so the caller
                                    ' gets the exception and the form already showing that ID
                                    ' stays the only one.
                                    Me.Dispose()
                                    Throw New Exception("This A/R transaction is already open.")
                                End If
                            End If
                        End If
                    Next objForm
                End If

                pobjInvoices = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))
                objDS = pobjInvoices.GetARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, True, pobjUser.UserName)
                ' An empty ARTransactions table is treated as not found; otherwise only the first
                ' row is used.
                If objDS.Tables("ARTransactions").Rows.Count = 0 Then
                    Throw New Exception("A/R transaction not found.")
                Else
                    objDR = objDS.Tables("ARTransactions").Rows(0)
                End If

                ' The stored ID comes from the returned row, not from Value, so UpdateUI and later
                ' deletes use what the server returned.
                mintARTransactionID = Nz(objDR.Item("ARTransactionID"), 0)
                txtARTransactionID.Text = Nz(objDR.Item("ARTransactionID"))
                If IsDBNull(objDR.Item("TransactionDateInt")) Then
                    txtTransactionDate.Text = ""
                Else
                    txtTransactionDate.Text = FormatDateTime(ConvertIntegerToDate(objDR.Item("TransactionDateInt")), DateFormat.GeneralDate)
                End If
                If IsDBNull(objDR.Item("ReceiptDateInt")) Then
                    txtReceiptDate.Text = ""
                Else
                    txtReceiptDate.Text = FormatDateTime(ConvertIntegerToDate(objDR.Item("ReceiptDateInt")), DateFormat.GeneralDate)
                End If
                txtReceiptAmount.Text = Format(Nz(objDR.Item("ReceiptAmount"), 0), "Currency")
                txtReceiptType.Text = Nz(objDR.Item("ReceiptType"))
                txtReceiptNumber.Text = Nz(objDR.Item("ReceiptNumber"))
                txtBillToName.Text = Nz(objDR.Item("BillToContactName"))

                If IsDBNull(objDR.Item("CreatedDate")) Then
                    txtCreatedDate.Text = ""
                Else
                    txtCreatedDate.Text = FormatDateTime(objDR.Item("CreatedDate"), DateFormat.GeneralDate)
                End If

                ' A null or zero LoadID both show as an empty box.
                If Nz(objDR.Item("LoadID"), 0) = 0 Then
                    txtLoadID.Text = ""
                Else
                    txtLoadID.Text = objDR.Item("LoadID").ToString
                End If
                objDR = Nothing

                ' Columns are rebuilt before each table is bound so that column keys match the
                ' table's field names.
                SetupColumnHeaders("tflvwInvoices")
                tflvwInvoices.SetDataTable(objDS.Tables("ARTransactionInvoices"), "InvoiceID")
                SetupColumnHeaders("tflvwDetails")
                ' The KeyUp handler reads the selected item's Tag as an ARTransactionDetailID,
                ' which matches the key column named here.
                tflvwDetails.SetDataTable(objDS.Tables("ARTransactionDetails"), "ARTransactionDetailID")

            Catch ex As Exception
                ' On failure the UI refresh in Finally is skipped and the exception goes back to
                ' the caller.
                blnError = True
                Throw (ex)
            Finally
                If blnError = False Then
                    UpdateUI()
                    OnResize(New EventArgs)
                End If
            End Try
        End Set
    End Property
    Private Sub InitializeForm()
        ' Deletion stays disabled until the caller grants it. CanDeleteARTransactionDetails is not
        ' set here, so it keeps the Boolean default of False.
        CanDeleteARTransaction = False

        TFInitializeForm() 'very important!!
    End Sub
    ''' <summary>
    ''' Clears and re-adds the columns of the named list view. A name that matches neither case
    ''' changes nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)
        With Me
            Select Case strListView
                Case "tflvwInvoices"
                    With .tflvwInvoices
                        .TFClear()
                        .TFAddColumn("InvoiceID", "Invoice ID", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                        .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("BillAsContactName", "Bill As", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("TotalPaymentAmount", "Total Recd", 80, HorizontalAlignment.Center, "Currency")
                    End With
                Case "tflvwDetails"
                    With .tflvwDetails
                        .TFClear()
                        .TFAddColumn("ARTransactionDetailID", "ID", 80, HorizontalAlignment.Left, "ID")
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
        End With
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' The form is never edited, so Modified is cleared to make the base closing logic see no
        ' pending changes.
        MyBase.Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub tabDetails_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDetails.SelectedIndexChanged
        ' Switching tabs resizes again so the list view on the newly shown page is sized to its
        ' page.
        OnResize(e)
    End Sub
    ''' <summary>
    ''' Every file action except Delete is disabled. Delete needs the permission flag, a writable
    ''' form and a loaded transaction (ID not 0).
    ''' </summary>
    Public Overrides Sub UpdateUI()
        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", False)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", CanDeleteARTransaction And IsReadOnly = False And mintARTransactionID <> 0)
        End With
        ' For a check the caption reads like "Check #1234 - date name". For other types it reads
        ' "A/R Transaction ID 57", or just "A/R Transaction" before anything is loaded.
        If txtReceiptType.Text = "Check" Then Me.Text = "Check #" & txtReceiptNumber.Text & " - " & txtReceiptDate.Text & " " & txtBillToName.Text Else Me.Text = "A/R Transaction" & IIf(mintARTransactionID = 0, "", " ID " & mintARTransactionID.ToString)
        OnResize(New EventArgs)
        MyBase.UpdateUI()
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Each control is stretched to leave the same margin on both sides as on its left. For
            ' example, with a client width of 800 and tabDetails.Left of 8, the tab becomes 784
            ' wide. Heights leave 8 pixels at the bottom.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                tabDetails.Width = Me.ClientSize.Width - (tabDetails.Left * 2)

                tflvwInvoices.Width = pagInvoices.Width - (tflvwInvoices.Left * 2)
                tflvwDetails.Width = pagDetails.Width - (tflvwDetails.Left * 2)
            End If
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                tabDetails.Height = Me.ClientSize.Height - tabDetails.Top - 8

                tflvwInvoices.Height = pagInvoices.Height - tflvwInvoices.Top - 8
                tflvwDetails.Height = pagDetails.Height - tflvwDetails.Top - 8
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tflvwDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwDetails.KeyUp
        Dim intARTransactionDetailID As Integer
        Dim pobjInvoices As BridaLin.IInvoices

        Try
            ' Needs the Delete key, the detail-delete permission and exactly one selected row.
            ' Multiple selections are ignored.
            If e.KeyCode = Keys.Delete And Me.CanDeleteARTransactionDetails = True Then
                If tflvwDetails.SelectedItems.Count = 1 Then
                    intARTransactionDetailID = CInt(tflvwDetails.SelectedItems(0).Tag)

                    ' DefaultButton2 makes No the default, so pressing Enter cancels.
                    If MsgBox("Delete this payment and return funds to available status?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    pobjInvoices = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))
                    pobjInvoices.DeleteARTransactionDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intARTransactionDetailID, pobjUser.UserName)

                    ' Reassigning the current ID refetches the transaction so the deleted payment
                    ' disappears and the totals reflect the change.
                    ARTransactionID = mintARTransactionID
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs even after a cancelled prompt, because Exit Sub inside Try still passes through
            ' Finally.
            Me.UpdateUI()
        End Try

    End Sub
End Class
