' Lists AP transactions (checks) fetched from a remote invoices service, and lets the user open or
' preview the one selected row or print every checked row. GetAPTransactions binds the service's
' APTransactions table to the list view with APTransactionID as the key column. The open, preview
' and print handlers read each item's Tag back as an integer transaction ID. Preview and print
' both create a print batch on the server and pass its ID to the main MDI form for printing.
' Preview always deletes the batch afterwards, while print deletes it only when printing fails.
Imports BridaLin

Public Class frmAPTransactionFollowUp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Public flag that UpdateUI uses to show the context menu items and that OpenAPTransaction
    ''' checks before opening anything. It defaults to False, so both items stay hidden until it is
    ''' set.
    ''' </summary>
    Public CanViewAPTransaction As Boolean
    Private mmnuOpenAPTransaction As System.Windows.Forms.MenuItem
    Private mmnuPrintAPTransaction As System.Windows.Forms.MenuItem

    Public Overrides Sub UpdateUI()
        ' The Nothing checks cover any UpdateUI call made before InitializeForm adds the menu
        ' items. Each item is visible only when the flag is set and exactly one row is selected,
        ' so the handlers can safely use SelectedItems(0).
        If mmnuOpenAPTransaction IsNot Nothing Then mmnuOpenAPTransaction.Visible = (CanViewAPTransaction And tflvwAPTransactions.SelectedItems.Count = 1)
        If mmnuPrintAPTransaction IsNot Nothing Then mmnuPrintAPTransaction.Visible = (CanViewAPTransaction And tflvwAPTransactions.SelectedItems.Count = 1)
        MyBase.UpdateUI()
    End Sub

    Private Sub SetupColumnHeaders()
        With Me.tflvwAPTransactions
            ' The list is cleared before the columns are added because GetAPTransactions calls
            ' this again on every refresh, and without the clear the columns would be duplicated.
            .TFClear()
            .TFAddColumn("APTransactionID", "ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("PaymentNumber", "Check/Ref #", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("PaymentDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("VoidStatus", "Void Status", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("AgentContactName", "Carrier", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("PaymentAmount", "Pymt Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Center, "TFDate")
            .TFAddColumn("PrintedDate", "Printed", 80, HorizontalAlignment.Center, "TFDate")
        End With
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
        SetupColumnHeaders()

        ' Checkboxes mark rows for batch printing and are separate from the row selection that the
        ' open and preview actions use.
        tflvwAPTransactions.CheckBoxes = True

        ' Both items are added to the list view's existing context menu. Their handlers have the
        ' standard event signature, so ItemActivate can also call OpenAPTransaction directly.
        mmnuOpenAPTransaction = tflvwAPTransactions.ContextMenu.MenuItems.Add("Open Check", AddressOf OpenAPTransaction)
        mmnuPrintAPTransaction = tflvwAPTransactions.ContextMenu.MenuItems.Add("Preview Check", AddressOf PreviewAPTransaction)

        GetAPTransactions()
    End Sub

    Private Sub GetAPTransactions()
        Dim dsAPTransactions As DataSet = Nothing

        Try
            ' The search uses the user's search-context subscriber ID, whereas batch creation and
            ' deletion below use the plain SubscriberID.
            dsAPTransactions = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).FindAPTransactions(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, 0, 0, "", "", "", "", 0, 0, 0, Decimal.Zero, 0, 0, 0, 0)

            ' The columns are rebuilt before each bind, so a refresh with F5 or after printing
            ' starts from a clean layout.
            SetupColumnHeaders()
            tflvwAPTransactions.SetDataTable(dsAPTransactions.Tables("APTransactions"), New String() {"APTransactionID"})
        Catch pobjException As Exception
            ' A failed load is reported without closing the form, and the list keeps whatever it
            ' last showed.
            basErrorHandler.ShowErrorMsg(pobjException, False)

        Finally
            ' The DataSet is disposed whether the call succeeded or threw.
            If dsAPTransactions IsNot Nothing Then dsAPTransactions.Dispose()

        End Try
    End Sub

    Private Sub OpenAPTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim blnError As Boolean
        Dim frmAPTransactionInstance As frmAPTransaction = Nothing
        Dim intAPTransactionID As Integer

        Try
            blnError = False
            ' Returns before creating any form when the permission flag is not set.
            If Not CanViewAPTransaction Then Exit Sub
            frmAPTransactionInstance = New frmAPTransaction
            frmAPTransactionInstance.MdiParent = pfrmMDIMain

            ' When no row is selected, SelectedItems(0) throws and the outer Catch reports the
            ' error.
            intAPTransactionID = CInt(tflvwAPTransactions.SelectedItems(0).Tag)
            frmAPTransactionInstance.APTransactionID = intAPTransactionID
            frmAPTransactionInstance.Show()
        Catch pobjException As Exception
            basErrorHandler.ShowErrorMsg(pobjException, False)
        Finally
            If blnError AndAlso (Not frmAPTransactionInstance Is Nothing) Then
                frmAPTransactionInstance.Dispose()
            End If
        End Try

    End Sub

    Private Sub PreviewAPTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intAPTransactionPrintBatchID As Integer
        ' A one-element array, because the batch service takes an array of IDs even for a single
        ' check.
        Dim intAPTransactionIDs(0) As Integer

        Try
            Cursor.Current = Cursors.WaitCursor
            intAPTransactionIDs(0) = CInt(tflvwAPTransactions.SelectedItems(0).Tag)
            Dim objInvoices As IInvoices = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            intAPTransactionPrintBatchID = objInvoices.CreateAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionIDs, pobjUser.UserName)
            ' The second argument True requests a preview, and the batch is deleted right after
            ' it, so previewing leaves no batch on the server.
            pfrmMDIMain.PrintAPTransactionPrintBatch(intAPTransactionPrintBatchID, True, False)
            objInvoices.DeleteAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionPrintBatchID, 0, pobjUser.UserName)
        Catch pobjException As Exception
            basErrorHandler.ShowErrorMsg(pobjException, False)
        Finally
            Cursor.Current = Cursors.Default
            ' UpdateUI runs on both success and error paths so the menu visibility matches the
            ' current selection.
            UpdateUI()
        End Try
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' Layout only changes while the form is at least its minimum size. The list keeps
            ' equal margins on both sides; for example, a client width of 800 with Left 12 gives a
            ' width of 776.
            If ResizeFormWidth >= MinimumSize.Width Then
                tflvwAPTransactions.Width = Me.ClientSize.Width - tflvwAPTransactions.Left * 2
                panLinks.Width = tflvwAPTransactions.Width
                ' The Close link sits 8 pixels from the panel's right edge, and the print link
                ' sits 8 pixels to the left of Close.
                lnkClose.Left = panLinks.Width - lnkClose.Width - 8
                lnkPrintSelected.Left = lnkClose.Left - 8 - lnkPrintSelected.Width
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                ' The list fills the height down to the link panel, and the panel is placed
                ' directly under it.
                tflvwAPTransactions.Height = Me.ClientSize.Height - panLinks.Height - tflvwAPTransactions.Top
                panLinks.Top = tflvwAPTransactions.Top + tflvwAPTransactions.Height
            End If
        Catch pobjException As System.Exception
        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base OnClosing runs, so the base sees this read-only list
        ' as unmodified.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub frmLoadTracking_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F5 reloads the list from the server.
        If e.KeyCode = Keys.F5 Then
            GetAPTransactions()
        End If
    End Sub

    Private Sub tflvwAPTransactions_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwAPTransactions.ItemActivate
        ' Activating a row goes through the same permission check as the context menu item.
        OpenAPTransaction(Me.mmnuOpenAPTransaction, New EventArgs)
    End Sub

    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        Dim intIndex As Integer

        Try
            ' Populating stays True while the checkboxes change in bulk. It is reset in Finally,
            ' after UpdateUI.
            Populating = True
            With Me.tflvwAPTransactions
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = True
                Next
            End With
        Catch pobjException As System.Exception
            basErrorHandler.ShowErrorMsg(pobjException, False)

        Finally
            UpdateUI()
            Populating = False

        End Try
    End Sub

    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
        Dim intIndex As Integer

        Try
            Populating = True
            With Me.tflvwAPTransactions
                For intIndex = 0 To .Items.Count - 1
                    .Items(intIndex).Checked = False
                Next
            End With
        Catch pobjException As System.Exception
            basErrorHandler.ShowErrorMsg(pobjException, False)

        Finally
            UpdateUI()
            Populating = False

        End Try
    End Sub

    Private Sub lnkPrintSelected_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintSelected.LinkClicked
        Dim intCursor As Integer
        Dim intSelectedPaymentIDs() As Integer
        Dim objInvoices As IInvoices = Nothing
        Dim intAPTransactionPrintBatchID As Integer
        Dim insItem As ListViewItem = Nothing
        Dim msgResponse As MsgBoxResult
        Dim blnPreview As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            ' With nothing checked, this message is raised as an exception and shown by the outer
            ' handler.
            If tflvwAPTransactions.CheckedItems.Count = 0 Then Throw New Exception("You must select at least one check for printing.")
            ' The array is sized to the exact checked count; for example, three checked rows give
            ' indexes 0 to 2, which the loop fills in order.
            ReDim intSelectedPaymentIDs(tflvwAPTransactions.CheckedItems.Count - 1)
            intCursor = 0
            For Each insItem In tflvwAPTransactions.CheckedItems
                intSelectedPaymentIDs(intCursor) = CInt(insItem.Tag)
                intCursor += 1
            Next
            msgResponse = MsgBox("Preview first?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
            ' Cancel returns before any server call is made, and Finally still restores the
            ' cursor.
            If msgResponse = MsgBoxResult.Cancel Then Exit Sub
            ' Yes previews the batch, and No prints it without a preview.
            If msgResponse = MsgBoxResult.No Then blnPreview = False Else blnPreview = True
            objInvoices = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            intAPTransactionPrintBatchID = objInvoices.CreateAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intSelectedPaymentIDs, pobjUser.UserName)
            Try
                ' A False result is turned into an exception so that the inner Catch deletes the
                ' batch. After a successful print the batch is kept.
                If Not pfrmMDIMain.PrintAPTransactionPrintBatch(intAPTransactionPrintBatchID, blnPreview, False) Then
                    Throw New Exception("Print failed.")
                End If
            Catch pobjException As System.Exception
                ' The inner Catch deletes the batch without showing a message, and execution
                ' continues to the list refresh.
                objInvoices.DeleteAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionPrintBatchID, 0, pobjUser.UserName)
            End Try

            'Repopulate After Printing
            GetAPTransactions()

        Catch pobjException As System.Exception
            basErrorHandler.ShowErrorMsg(pobjException, False)
        Finally
            ' The references are cleared and the cursor restored on every path, including the
            ' early Cancel exit.
            objInvoices = Nothing
            insItem = Nothing
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

End Class
