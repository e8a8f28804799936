' Shows one invoice print batch and lets the user remove single invoices from it, delete the whole
' batch or print it. Assigning InvoicePrintBatchID is the load path. It fetches the batch from the
' remote invoices service, fills the header text boxes and the invoice list, then refreshes the
' menu state through UpdateUI. Removing an invoice reloads the batch by assigning the same ID
' again. Printing opens a dialog that gets this form as ReturnForm, then prints with the
' consolidated and preview flags stored by SetPrintParameters.
Option Compare Text
Option Strict On
Option Explicit On

Public Class frmInvoicePrintBatch
    Inherits frmTFBase

	''' <summary>
	''' Set from outside the form; UpdateUI uses it, together with IsReadOnly, to enable File.Delete
	''' and show the remove-invoice menu item.
	''' </summary>
	Public CanDeleteInvoicePrintBatch As Boolean
	''' <summary>
	''' Stays zero until a batch has loaded; every service call and print request uses it.
	''' </summary>
	Private mintInvoicePrintBatchID As Integer
	Private mmnuDeleteInvoiceFromPrintBatch As MenuItem
	''' <summary>
	''' Both print flags are set only in SetPrintParameters and read only in PrintInvoicePrintBatch.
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

#Region " Properties "

    Public Property InvoicePrintBatchID() As Integer
        Get
            Return mintInvoicePrintBatchID
        End Get
        Set(ByVal Value As Integer)
            Dim objData As DataSet
            Dim bOldPopulating As Boolean
            Dim bError As Boolean

            Try
                bError = False

                ' The previous Populating value is saved and restored in Finally rather than reset
                ' to False, so a load inside an outer populate leaves the outer state as it was.
                bOldPopulating = Populating
                Populating = True

                ' The duplicate-window check is skipped when the same ID is assigned again, so a
                ' reload of the current batch cannot match itself; a zero value also skips it and
                ' goes on to the service call.
                If Value <> 0 And Value <> mintInvoicePrintBatchID Then
                    ' Check to see if this invoice print batch is already open -- can't open the same one twice
                    Dim Form As Form
                    For Each Form In basFormUtilities.Forms
                        If (Not Form Is Me) AndAlso Form.Name = "frmInvoicePrintBatch" AndAlso CType(Form, frmInvoicePrintBatch).InvoicePrintBatchID = Value Then
                            ' The new form disposes itself before throwing, so the caller is left
                            ' with the window that already shows this batch.
                            Dispose()
                            Throw New Exception("This invoice print batch is already open.")
                        End If
                    Next
                End If

                Dim objInvoices As BridaLin.IInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
                objData = objInvoices.GetInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, pobjUser.UserName)

                If objData.Tables("InvoicePrintBatch").Rows.Count = 0 Then
                    Throw New Exception("Invoice print batch not found.")
                End If

                ' Header fields come from the first row of the first table; a null PrintedDate
                ' shows as blank.
                With objData.Tables(0).Rows(0)
                    mintInvoicePrintBatchID = CType(.Item("InvoicePrintBatchID"), Integer)

                    Text = "Invoice Print Set " + mintInvoicePrintBatchID.ToString
                    txtInvoicePrintBatchID.Text = CStr(mintInvoicePrintBatchID)
                    If IsDBNull(.Item("PrintedDate")) Then
                        txtPrintedDate.Text = ""
                    Else
                        txtPrintedDate.Text = Nz(.Item("PrintedDate"))
                    End If
                    txtPrintedUserName.Text = Nz(.Item("PrintedUserName"))
                End With

                ' Columns are cleared and rebuilt on every load before the new rows are bound,
                ' with InvoiceID as the row key.
                SetupColumnHeaders("tflvwInvoices")
                With tflvwInvoices
                    .SetDataTable(objData.Tables("InvoicePrintBatchInvoices"), New String() {"InvoiceID"})
                    If .Items.Count > 0 Then
                        .Items(0).Selected = True
                        .Focus()
                    End If
                End With

                ' Freshly loaded data is marked unmodified.
                Modified = False
            Catch exc As Exception
                bError = True
                Throw exc
            Finally
                If Not objData Is Nothing Then
                    objData.Dispose()
                End If
                Populating = bOldPopulating

                ' UpdateUI runs only after a successful load; on failure the exception reaches the
                ' caller without a UI refresh.
                If Not bError Then UpdateUI()
            End Try
        End Set

    End Property

#End Region

#Region " Methods "

    Public Sub DeleteInvoicePrintBatch()

        Try
            If MsgBox("Are you sure you want to delete this invoice print batch?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim objInvoices As BridaLin.IInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
            ' The form closes only when the service reports success; errors are shown, not
            ' rethrown.
            If objInvoices.DeleteInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintInvoicePrintBatchID, pobjUser.UserName) Then
                Me.Dispose()
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try

    End Sub

    Private Sub InitializeForm()

        TFInitializeForm()

        SetupColumnHeaders("tflvwInvoices")

        ' The menu item is created once here, so it must exist before any UpdateUI call; the
        ' constructor runs this before anything can set the ID.
        mmnuDeleteInvoiceFromPrintBatch = tflvwInvoices.ContextMenu.MenuItems.Add("Remove From Print Batch", AddressOf DeleteInvoiceFromPrintBatch)

    End Sub

    Private Sub SetupColumnHeaders(ByVal strListview As String)

        If strListview = "tflvwInvoices" Then
            With tflvwInvoices
                .TFClear()
                .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("InvoiceTypeDescription", "Type", 60, HorizontalAlignment.Center, "")
                .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
            End With
        End If

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Resizing is applied only while the form is at least its minimum size. The list keeps
            ' equal left and right margins: a client width of 600 with Left at 8 gives a width of
            ' 584, and the frame is matched to it.
            If ResizeFormWidth >= MinimumSize.Width Then
                tflvwInvoices.Width = Me.ClientSize.Width - (tflvwInvoices.Left * 2)
                fraMain.Width = tflvwInvoices.Width
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' The list leaves an 8-pixel margin at the bottom.
                tflvwInvoices.Height = Me.ClientSize.Height - tflvwInvoices.Top - 8
            End If
        Catch exc As Exception
            ' Don't show this error
        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before the base closing logic runs, so the base always sees this
        ' form as unmodified.
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    Public Overrides Sub UpdateUI()

        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", True)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", CanDeleteInvoicePrintBatch And Not IsReadOnly)
        End With

        ' Removing an invoice needs permission, a writable form and exactly one selected row.
        mmnuDeleteInvoiceFromPrintBatch.Visible = CanDeleteInvoicePrintBatch And Not IsReadOnly And tflvwInvoices.SelectedItems.Count = 1

        MyBase.UpdateUI()

    End Sub

    Private Sub DeleteInvoiceFromPrintBatch(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If tflvwInvoices.SelectedItems.Count <> 1 Then Exit Sub

            ' The selected row's Tag is the key used to look up its data row, and InvoiceID is
            ' read from that row.
            Dim intInvoiceID As Integer = CType(tflvwInvoices.GetItem(CType(tflvwInvoices.SelectedItems(0).Tag, String))("InvoiceID"), Integer)

            If MsgBox("Are you sure you want to remove this invoice from the print batch?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim objInvoices As BridaLin.IInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
            ' This DeleteInvoicePrintBatch call takes an extra invoice ID argument that the batch
            ' delete in DeleteInvoicePrintBatch does not pass.
            objInvoices.DeleteInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintInvoicePrintBatchID, intInvoiceID, pobjUser.UserName)

            ' Assigning the current ID reloads the batch and the list after the removal.
            InvoicePrintBatchID = mintInvoicePrintBatchID

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally

        End Try

    End Sub

    Public Sub PrintInvoicePrintBatch()

        Dim objPrintInvoice As frmPrintInvoice = New frmPrintInvoice

        Try
            Cursor.Current = Cursors.WaitCursor

            objPrintInvoice.ReturnForm = Me

            ' Cancelling leaves through Finally, so the cursor is reset, the dialog is disposed
            ' and UpdateUI still runs.
            If objPrintInvoice.ShowDialog(pfrmMDIMain) = DialogResult.Cancel Then Exit Sub

            Dim objInvoices As BridaLin.IInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
            ' Prints with whatever flags SetPrintParameters last stored; both default to False if
            ' it was never called.
            pfrmMDIMain.PrintInvoicePrintBatch(mintInvoicePrintBatchID, mbPrintConsolidatedInvoice, mbPrintPreview, False, False)

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            Cursor.Current = Cursors.Default
            objPrintInvoice.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Stores the consolidated and preview choices that PrintInvoicePrintBatch passes on to the
    ''' main window.
    ''' </summary>
    Public Sub SetPrintParameters(ByVal bPrintConsolidatedInvoice As Boolean, ByVal bPreview As Boolean)

        Try
            mbPrintConsolidatedInvoice = bPrintConsolidatedInvoice
            mbPrintPreview = bPreview

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try

    End Sub

#End Region

End Class
