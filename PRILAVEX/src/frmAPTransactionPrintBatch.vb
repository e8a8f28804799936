' Shows one A/P check print batch and lets the user remove checks from it, delete it or print it.
' Setting APTransactionPrintBatchID fetches the batch from the remote invoices service, fills the
' header text boxes and the check list, then calls UpdateUI to refresh the main window's menu
' state. The delete, remove and print actions all work on the stored batch ID, and removing a
' check reloads the form by assigning that property again. The caller sets the public permission
' flags, which start false and gate the menu items. Option Compare Text makes string comparisons
' here, such as the form-name test, ignore case.
Option Compare Text

Public Class frmAPTransactionPrintBatch
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        InitializeForm()
    End Sub

#Region "Properties"
    Private mintAPTransactionPrintBatchID As Integer

    Public Property APTransactionPrintBatchID() As Integer
        Get
            Return mintAPTransactionPrintBatchID
        End Get
        Set(ByVal Value As Integer)

            Dim objDataSet As DataSet
            Dim blnWasPopulating As Boolean
            Dim objForm As Form
            Dim blnError As Boolean

            Try

                blnError = False
                ' The previous Populating value is saved and restored in Finally rather than reset
                ' to False, so a reload from within another load leaves the outer state intact.
                blnWasPopulating = Populating
                Populating = True

                'Make sure this a/p print batch isn't already open
                If Not (Value = 0 Or Value = mintAPTransactionPrintBatchID) Then
                    For Each objForm In Forms
                        If Not (objForm Is Me) Then
                            If objForm.Name = "frmAPTransactionPrintBatch" Then
                                If CType(objForm, frmAPTransactionPrintBatch).APTransactionPrintBatchID = Value Then
                                    Dispose()
                                    Throw New Exception("This a/p check print batch is already open.")
                                End If
                            End If
                        End If
                    Next
                End If

                'Get the a/p print batch
                objDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, pobjUser.UserName)

                ' An empty result throws, so UpdateUI is skipped and the fields keep whatever they
                ' showed before.
                If objDataSet.Tables("APTransactionPrintBatches").Rows.Count = 0 Then
                    Throw New Exception("A/P check print batch not found.")
                End If

                With objDataSet.Tables(0).Rows(0)
                    ' The stored ID comes from the returned row, not from Value.
                    mintAPTransactionPrintBatchID = .Item("APTransactionPrintBatchID")
                    Text = "A/P Check Print Set " & mintAPTransactionPrintBatchID.ToString
                    txtAPTransactionPrintBatchID.Text = mintAPTransactionPrintBatchID

                    ' A null printed date shows as a blank box.
                    If IsDBNull(.Item("PrintedDate")) Then
                        txtPrintedDate.Text = ""
                    Else
                        txtPrintedDate.Text = Nz(.Item("PrintedDate"))
                    End If

                    txtPrintedUserName.Text = Nz(.Item("PrintedUserName"))

                End With

                ' Columns are rebuilt on every load. SetupColumnHeaders clears the list first, so
                ' repeated loads do not stack duplicate columns.
                SetupColumnHeaders("tflvwAPTransactions")

                'Load a/p check refs
                With tflvwAPTransactions
                    ' Rows are keyed by APTransactionID, which DeleteAPTransactionFromPrintBatch
                    ' later reads back from the selected item.
                    .SetDataTable(objDataSet.Tables("APTransactionPrintBatchAPTransactions"), "APTransactionID")
                    If .Items.Count > 0 Then
                        .Items(0).Selected = True
                        .Focus()
                    End If

                End With

                ' Cleared so freshly loaded data does not count as an unsaved change.
                Modified = False

            Catch ex As Exception
                blnError = True
                Throw ex
            Finally
                If objDataSet IsNot Nothing Then objDataSet.Dispose()
                Populating = blnWasPopulating
                ' UpdateUI runs only when the load succeeded.
                If Not blnError Then UpdateUI()
            End Try
        End Set
    End Property
#End Region
    
    ''' <summary>
    ''' Both permissions are set to False in InitializeForm. UpdateUI reads them to enable the
    ''' Delete and Print menu items.
    ''' </summary>
    Public CanDeleteAPTransactionPrintBatch As Boolean
    Public CanPrintAPCheck As Boolean

    ''' <summary>
    ''' The context-menu item for removing one check. UpdateUI decides whether it is visible.
    ''' </summary>
    Private mmnuDeleteAPTransactionFromPrintBatch As MenuItem

#Region "Methods"
    ''' <summary>
    ''' Deletes the whole batch by passing 0 as the transaction ID, while
    ''' DeleteAPTransactionFromPrintBatch passes a specific ID to the same service call. The form
    ''' closes only when the call returns True, and errors are shown rather than rethrown.
    ''' </summary>
    Public Sub DeleteAPTransactionPrintBatch()
        Try
            If MsgBox("Are you sure you want to delete this a/p print batch?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).DeleteAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAPTransactionPrintBatchID, 0, pobjUser.UserName) Then
                Dispose()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub InitializeForm()
        'Initialize
        MyBase.TFInitializeForm()
        CanDeleteAPTransactionPrintBatch = False
        CanPrintAPCheck = False

        SetupColumnHeaders("tflvwAPTransactions")
        ' The item is added to the list view's existing context menu and wired to
        ' DeleteAPTransactionFromPrintBatch.
        mmnuDeleteAPTransactionFromPrintBatch = tflvwAPTransactions.ContextMenu.MenuItems.Add("Remove From Print Batch", AddressOf DeleteAPTransactionFromPrintBatch)
    End Sub

    ''' <summary>
    ''' Only the name "tflvwAPTransactions" is handled, and any other name does nothing. The last
    ''' argument of each column is its display format, for example Currency for the payment amount.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        'Purpose: Creates column headers in requested listview.

        If strListview = "tflvwAPTransactions" Then
            With tflvwAPTransactions
                .TFClear()
                .TFAddColumn("APTransactionID", "ID", 80, HorizontalAlignment.Left, "ID")
                .TFAddColumn("PaymentNumber", "Check/Ref #", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("PaymentDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("VoidStatus", "Void Status", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("AgentContactName", "Carrier", 150, HorizontalAlignment.Left, "")
                .TFAddColumn("PaymentAmount", "Pymt Amt", 80, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Center, "TFDate")
            End With
        End If
    End Sub

    ''' <summary>
    ''' The list keeps equal margins on both sides. For example, a client width of 600 with Left 8
    ''' gives a list width of 584, and the frame is set to match. The height leaves an 8-pixel
    ''' bottom margin. Resize errors are ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                tflvwAPTransactions.Width = ClientSize.Width - tflvwAPTransactions.Left * 2
                fraMain.Width = tflvwAPTransactions.Width
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                tflvwAPTransactions.Height = (ClientSize.Height - tflvwAPTransactions.Top - 8)
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Marks the form unmodified before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' An example: with CanPrintAPCheck True but no batch loaded (ID 0), Print stays disabled.
    ''' Delete also requires that the form is not read-only.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        'Update user interface based on permissions and form status.

        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", CanPrintAPCheck And mintAPTransactionPrintBatchID <> 0)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", CanDeleteAPTransactionPrintBatch And Not IsReadOnly And mintAPTransactionPrintBatchID <> 0)

        End With

        ' Visible only when exactly one check is selected, matching the guard in
        ' DeleteAPTransactionFromPrintBatch.
        mmnuDeleteAPTransactionFromPrintBatch.Visible = CanDeleteAPTransactionPrintBatch And Not IsReadOnly And tflvwAPTransactions.SelectedItems.Count = 1

        MyBase.UpdateUI()
    End Sub

    Private Sub DeleteAPTransactionFromPrintBatch(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intAPTransactionID As Integer

        Try

            ' The handler repeats the single-selection rule in case it fires when the menu state
            ' is out of date.
            If tflvwAPTransactions.SelectedItems.Count <> 1 Then Exit Sub

            'Get selected a/p check
            intAPTransactionID = CType(tflvwAPTransactions.GetItem(tflvwAPTransactions.SelectedItems(0).Tag).Item("APTransactionID"), Integer)

            'Confirm
            If MsgBox("Are you sure you want to remove this a/p check from the print batch?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Remove from print batch
            CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).DeleteAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAPTransactionPrintBatchID, intAPTransactionID, pobjUser.UserName)

            'Refresh
            APTransactionPrintBatchID = mintAPTransactionPrintBatchID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The whole body compiles only when TFCOMMON is 0. Otherwise the method does nothing.
    ''' </summary>
    Public Sub PrintAPTransactionPrintBatch()

#If TFCOMMON = 0 Then

        Dim blnPreview As Boolean
        Dim objResult As MsgBoxResult

        Try

            Cursor.Current = Cursors.WaitCursor

            ' A read-only form always previews. Otherwise the user picks Yes to preview, No to
            ' print directly or Cancel to stop.
            If IsReadOnly Then

                blnPreview = True

            Else

                objResult = MsgBox("Preview first?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)

                If objResult = MsgBoxResult.Cancel Then
                    ' Exit Sub inside Try still runs Finally, so the cursor is restored and
                    ' UpdateUI runs even on Cancel.
                    Exit Sub
                ElseIf objResult = MsgBoxResult.No Then
                    blnPreview = False
                Else
                    blnPreview = True
                End If
            End If

            'Get the report from the server using a remoting call, then display it
            With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)

                ' The main form does the printing, given the batch ID, the preview choice and the
                ' read-only flag.
                pfrmMDIMain.PrintAPTransactionPrintBatch(mintAPTransactionPrintBatchID, blnPreview, IsReadOnly)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The wait cursor is reset here whether printing succeeded, failed or was cancelled.
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

#End If

    End Sub
#End Region

End Class
