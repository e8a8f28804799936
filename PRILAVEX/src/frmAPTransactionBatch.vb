' Shows one check set and its checks. Assigning APTransactionBatchID fetches the batch from the
' remote invoices service, fills the header text boxes, and loads two list views: the batch's
' checks and its errors. UpdateUI then sets the MDI main form's menu functions from the loaded ID
' and the public permission flags. Opening a check row starts a separate check form, while delete
' and print both work from the stored batch ID. Option Compare Text makes string comparisons, such
' as the form-name test, case-insensitive.
Option Compare Text
Imports System.ComponentModel
Public Class frmAPTransactionBatch
    Inherits frmTFBase

    ''' <summary>
    ''' Read only by UpdateUI, which the ID setter calls at its end, so values set after assigning
    ''' the ID take effect only at the next UpdateUI call.
    ''' </summary>
    Public CanViewAPTransaction As Boolean
    Public CanDeleteAPTransaction As Boolean

    ''' <summary>
    ''' Stays zero until a load succeeds; UpdateUI enables printing only when it is nonzero.
    ''' </summary>
    Private mintAPTransactionBatchID As Integer
    ''' <summary>
    ''' Created in InitializeForm, and its visibility follows CanViewAPTransaction.
    ''' </summary>
    Private mnuViewAPTransaction As MenuItem
    ''' <summary>
    ''' Taken from the batch row, with a null column giving 0.
    ''' </summary>
    Private mintPrintedAPTransactions As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    Public Property APTransactionBatchID() As Integer
        Set(ByVal Value As Integer)
            Dim objData As DataSet
            Dim booPopulating As Boolean
            Dim booError As Boolean
            Dim objDataRow As DataRow
            Try
                booError = False
                ' Saves the caller's Populating value so that Finally restores it instead of
                ' forcing it to False.
                booPopulating = Populating
                Populating = True
                ' The duplicate check is skipped for zero and for reloading the current ID. For
                ' example, if another window already shows batch 42 and this form is set to 42,
                ' this form is disposed and the exception is raised.
                If Value <> 0 And Value <> mintAPTransactionBatchID Then
                    Dim objForm As Form
                    For Each objForm In basFormUtilities.Forms
                        If Not objForm Is Me Then
                            If objForm.Name = "frmAPTransactionBatch" Then
                                If DirectCast(objForm, frmAPTransactionBatch).APTransactionBatchID = Value Then
                                    ' Disposed before throwing, so the caller receives the error
                                    ' from a form that is already gone.
                                    MyBase.Dispose()
                                    Throw New Exception("This check set is already open.")
                                End If
                            End If
                        End If
                    Next
                End If

                ' The returned DataSet is read for three named tables: APTransactionBatches,
                ' APTransactions and APTransactionBatchErrors.
                objData = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), _
                    BridaLin.IInvoices).GetAPTransactionBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                        Value, True, basMain.pobjUser.UserName)
                ' Throwing here leaves every field and the stored ID holding their previous
                ' values, because nothing has been assigned yet.
                If (objData.Tables("APTransactionBatches").Rows.Count = 0) Then
                    Throw New Exception("Check set not found.")
                End If

                ' Reads the first table by index, relying on it being the batch table checked by
                ' name above.
                objDataRow = objData.Tables(0).Rows(0)

                ' The ID is stored from the returned row and only after the row was found, so a
                ' failed load never changes it.
                mintAPTransactionBatchID = CInt(objDataRow.Item("APTransactionBatchID"))
                Me.Text = "Check Set " & mintAPTransactionBatchID.ToString
                txtAPTransactionBatchID.Text = CStr(objDataRow.Item("APTransactionBatchID"))

                txtBatchStatus.Text = basMain.Nz(objDataRow.Item("BatchStatus"))
                If IsDBNull(objDataRow.Item("CreatedDate")) Then
                    txtCreatedDate.Text = ""
                Else
                    txtCreatedDate.Text = basMain.Nz(objDataRow.Item("CreatedDate"))
                End If
                txtFirstPaymentNumber.Text = basMain.Nz(objDataRow.Item("FirstPaymentNumber"))
                txtLastPaymentNumber.Text = basMain.Nz(objDataRow.Item("LastPaymentNumber"))
                mintPrintedAPTransactions = CInt(basMain.Nz(objDataRow.Item("PrintedAPTransactions"), 0))
                objDataRow = Nothing

                ' Column headers are rebuilt before binding, so each reload starts from a fresh
                ' set of columns.
                SetupColumnHeaders("tflvwAPTransactions")
                With tflvwAPTransactions
                    ' APTransactionID is the key column, and OpenAPTransaction later maps a row's
                    ' Tag back to its data through GetItem.
                    .SetDataTable(objData.Tables("APTransactions"), New String() {"APTransactionID"})
                    If .Items.Count > 0 Then
                        ' Preselecting the first row gives OpenAPTransaction exactly one selected
                        ' row to act on.
                        .Items.Item(0).Selected = True
                        .Focus()
                    End If
                End With

                With tflvwErrors
                    SetupColumnHeaders("tflvwErrors")
                    .SetDataTable(objData.Tables("APTransactionBatchErrors"), New String() {"APTransactionBatchErrorID"})
                End With

                '----------------------------------------------------------------
                'Mark data as unchanged.
                '----------------------------------------------------------------
                Modified = False

            Catch excError As Exception

                ' The flag stops UpdateUI from running in Finally when the load failed.
                booError = True
                Throw excError

            Finally
                ' Runs on both success and failure, after the tables have been bound.
                If Not objData Is Nothing Then objData.Dispose()
                Populating = booPopulating
                If Not booError Then UpdateUI()
            End Try


        End Set

        Get
            Return (mintAPTransactionBatchID)
        End Get

    End Property

    ''' <summary>
    ''' Asks for confirmation, then calls the service with the stored ID; errors are shown in a
    ''' message and not rethrown.
    ''' </summary>
    Public Sub DeleteAPTransactionBatch()

        Try
            'Are you sure?
            If MsgBox("Are you sure you want to delete this check set?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim blnSuccess As Boolean = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),
                                BridaLin.IInvoices).DeleteAPTransactionBatch(basMain.pRequestSettings,
                                                                                 basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID,
                                                                                 mintAPTransactionBatchID, basMain.pobjUser.UserName)
            ' A False result leaves the form open and shows no message.
            If blnSuccess Then
                MyBase.Dispose()
            End If
        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally

        End Try
    End Sub

    Private Sub InitializeForm()

        MyBase.TFInitializeForm()

        ' Several rows can be selected, yet OpenAPTransaction acts only when exactly one is.
        tflvwAPTransactions.MultiSelect = True

        'Set column headers
        SetupColumnHeaders("tflvwAPTransactions")
        SetupColumnHeaders("tflvwErrors")
        ' The item is added to the list view's context menu and a reference is kept so UpdateUI
        ' can toggle its visibility.
        mnuViewAPTransaction = tflvwAPTransactions.ContextMenu.MenuItems.Add("View Check", New EventHandler(AddressOf OpenAPTransaction))

    End Sub

    Private Sub OpenAPTransaction(ByVal sender As Object, ByVal e As EventArgs)
        Dim intAPTransactionID As Integer
        Dim frmAPTransaction As frmAPTransaction
        Dim booError As Boolean
        Try
            ' With zero rows or two or more rows selected, nothing opens.
            If tflvwAPTransactions.SelectedItems.Count <> 1 Then Exit Sub
            ' The row's Tag holds its key as a string, and GetItem turns it back into the data row
            ' whose APTransactionID is read.
            intAPTransactionID = CInt(tflvwAPTransactions.GetItem(CStr(tflvwAPTransactions.SelectedItems(0).Tag)).Item("APTransactionID"))
            frmAPTransaction = New frmAPTransaction
            frmAPTransaction.APTransactionID = intAPTransactionID
            frmAPTransaction.MdiParent = pfrmMDIMain
            frmAPTransaction.Show()
            frmAPTransaction.Focus()
        Catch exc As Exception
            booError = True
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            ' The new form is disposed only when a step after its creation failed, such as
            ' assigning its APTransactionID.
            If booError And Not frmAPTransaction Is Nothing Then
                frmAPTransaction.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The arguments are field, header text, width, alignment and format, and a list name not
    ''' matched here does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Select Case strListview
            Case "tflvwAPTransactions"
                With tflvwAPTransactions
                    .TFClear()
                    .TFAddColumn("PaymentNumber", "Check/Ref #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("AgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("AppliedAmount", "Applied", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("RemainingBalance", "Remaining", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("APTransactionPrintBatchDate", "Printed", 100, HorizontalAlignment.Left, "TFDateTime")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
                End With

            Case "tflvwErrors"
                With tflvwErrors
                    .TFClear()
                    .TFAddColumn("APTransactionBatchID", "Check Set", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("ErrorDescription", "Error Description", 250, HorizontalAlignment.Left, "")
                End With
        End Select

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        ' Any layout error is swallowed, so resizing never raises.
        Try
            MyBase.OnResize(e)

            'Resize the form
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Leaves the same margin on both sides; for example, a client width of 800 with
                ' Left at 8 gives 784.
                tabResults.Width = Me.ClientSize.Width - tabResults.Left * 2
                fraMain.Width = tabResults.Width
                tflvwAPTransactions.Width = pagAPTransactions.Width - tflvwAPTransactions.Left * 2
                tflvwErrors.Width = pagErrors.Width - tflvwErrors.Left * 2
            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Keeps an 8-pixel bottom margin below the tab control and each list view.
                tabResults.Height = Me.ClientSize.Height - tabResults.Top - 8
                tflvwAPTransactions.Height = pagAPTransactions.Height - tflvwAPTransactions.Top - 8
                tflvwErrors.Height = pagErrors.Height - tflvwErrors.Top - 8
            End If

        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Modified is cleared before the base handler runs, since this form offers no save (UpdateUI
    ''' disables File.Save).
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        '-----------------------------------------------------------------------------
        'Mark unmodified.
        '-----------------------------------------------------------------------------
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwAPTransactions_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwAPTransactions.ItemActivate
        ' Double-clicking or pressing Enter on a row follows the same single-selection path as the
        ' context menu item.
        OpenAPTransaction(sender, New EventArgs)
    End Sub

    Private Sub tabResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabResults.SelectedIndexChanged
        ' Switching tabs reruns the layout so the list view on the newly shown page gets sized.
        OnResize(e)
    End Sub

    Public Overrides Sub UpdateUI()
        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            ' Print is available only once a batch has loaded.
            .SetApplicationFunction("File.Print", mintAPTransactionBatchID <> 0)
            .SetApplicationFunction("File.Undo", False)
            ' Delete needs both the permission flag and a form that is not read-only.
            .SetApplicationFunction("File.Delete", Me.CanDeleteAPTransaction And Not IsReadOnly)
        End With
        mnuViewAPTransaction.Visible = Me.CanViewAPTransaction

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Opens a report viewer with the stored batch ID as its only parameter; errors are shown in a
    ''' message and not rethrown.
    ''' </summary>
    Public Sub PrintAPTransactionBatch()
        'open report in report viewer form

        Dim colParameters As New Collection
        Dim frmReportBase As frmRptBase
        Try

            'Add one parameter to the collection
            colParameters.Add(New BridaLin.clsReportParameter("@APTransactionBatchID", CStr(mintAPTransactionBatchID), "Number"))

            'Create a report base form with CategoryDescription of "A/P Transaction Batches"
            frmReportBase = New frmRptBase
            frmReportBase.Parameters = colParameters
            ' The report viewer is given its report category here, alongside the parameter
            ' collection.
            frmReportBase.CategoryDescription = "A/P Transaction Batches"

            'Show the form
            frmReportBase.MdiParent = pfrmMDIMain
            frmReportBase.Show()


        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        End Try

    End Sub

End Class
