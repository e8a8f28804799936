' Spreads one payment amount over the freight bills (load invoices) of one or more invoices and
' then saves the amount applied to each bill. The caller must call SetApplyContext first: it
' fetches each invoice's load invoices from the business object, divides the amount among them,
' merges the rows into one table and loads that table into the grid. Edits in the grid trigger
' UpdateTotals, which recomputes the applied and remaining amounts and refreshes the labels
' through UpdateUI. Saving checks the totals and balances, then writes each non-zero row through
' the AP or AR call chosen by invoice type. Option Compare Text makes string comparisons such as
' mstrInvoiceType = "Cost" case-insensitive.
Option Compare Text

Public Class frmInvoiceTransactionDetail

    ''' <summary>
    ''' Caller-supplied context, stored by SetApplyContext and read again by the totals and the
    ''' save.
    ''' </summary>
    Private mstrInvoiceType As String
    Private mintTransactionID As Integer
    Private mintInvoiceIDs() As Integer
    Private mdecAmountToApply As Decimal
    ''' <summary>
    ''' Sum of AmountToApply over the grid rows, recomputed by UpdateTotals.
    ''' </summary>
    Private mdecAppliedAmount As Decimal
    ''' <summary>
    ''' Amount still unapplied; it goes negative when too much is applied, and UpdateUI shows that
    ''' in red.
    ''' </summary>
    Private mdecRemainingAmount As Decimal
    Private mdatPostDate As Date
    Private mintLoadInvoiceID As Integer
    ''' <summary>
    ''' Rows already sent to the server, so a save retried after a failure does not resend them;
    ''' Contains compares by reference, so only the same DataRow objects from the grid's MemberTable
    ''' match.
    ''' </summary>
    Private mlstSavedRows As New System.Collections.Generic.List(Of DataRow)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Me.TFInitializeForm()

        ' Set up the load invoices grid
        Me.panLoadInvoices.GridMemberType = "InvoiceTransactionDetail"
        Me.panLoadInvoices.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly

    End Sub

    ''' <summary>
    ''' Shares decAmountToApply across the invoices in array order, because decNeedToApply is not
    ''' reset per invoice: what one invoice's bills cannot absorb carries over to the next. A
    ''' positive intLoadInvoiceID limits every invoice to that one load invoice, and an invoice
    ''' without it raises an error. Errors are rethrown to the caller.
    ''' </summary>
    Public Sub SetApplyContext(ByVal strInvoiceType As String, ByVal intTransactionID As Integer, ByVal intInvoiceIDs() As Integer, ByVal decAmountToApply As Decimal, ByVal datPostDate As Date, ByVal intLoadInvoiceID As Integer)

        Dim lbo As BridaLin.IInvoices
        Dim dtbLoadInvoices As DataTable = Nothing
        Dim dtbInvoices As DataTable = Nothing
        Dim dtbFiltered As DataTable = Nothing
        Dim drwFreightBill As DataRow
        Dim drwNewRow As DataRow
        Dim arrRows() As DataRow
        Dim decNeedToApply As Decimal
        Dim intInvoiceID As Integer
        Dim intLoop As Integer
        Dim arrFiltered() As DataRow
        Dim intLoop2 As Integer

        Try

            ' Create a reference to the business logic object
            lbo = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)

            ' Setup options
            Me.mstrInvoiceType = strInvoiceType
            Me.mintTransactionID = intTransactionID
            Me.mintInvoiceIDs = intInvoiceIDs
            Me.mdecAmountToApply = decAmountToApply
            Me.mdatPostDate = datPostDate
            Me.mintLoadInvoiceID = intLoadInvoiceID


            ' Get the load invoices for all the invoices
            decNeedToApply = Me.mdecAmountToApply
            ' An empty intInvoiceIDs array skips the loop, and dtbLoadInvoices stays Nothing when
            ' it reaches the grid.
            For intLoop = 0 To Me.mintInvoiceIDs.Length - 1
                intInvoiceID = Me.mintInvoiceIDs(intLoop)
                dtbInvoices = lbo.GetInvoiceLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mstrInvoiceType, intInvoiceID, pobjUser.UserName).Tables(0)

                ' If a specific invoice was specified, then filter for only that load invoice
                If intLoadInvoiceID > 0 Then
                    ' Create the empty table
                    dtbFiltered = dtbInvoices.Clone

                    ' Filter the information
                    arrFiltered = dtbInvoices.Select("LoadInvoiceID = " & intLoadInvoiceID)

                    ' Add these rows to the table use 
                    For intLoop2 = 0 To arrFiltered.Length - 1
                        drwFreightBill = arrFiltered(intLoop2)
                        drwNewRow = dtbFiltered.NewRow
                        ' ItemArray copies values by position; the clone keeps the same column
                        ' order.
                        drwNewRow.ItemArray = drwFreightBill.ItemArray
                        dtbFiltered.Rows.Add(drwNewRow)
                    Next
                    If dtbFiltered.Rows.Count = 0 Then
                        Throw New Exception("Could not apply payment to this invoice because this payment must be applied to a specific freight bill.")
                    End If
                    ' If the filter leaves no rows, the exception above fires first, so the check
                    ' below applies only to an unfiltered invoice with no load invoices.
                    dtbInvoices = dtbFiltered.Copy
                End If


                If dtbInvoices.Rows.Count = 0 Then
                    Throw New Exception("No freight bills found on this invoice to apply payment.")
                End If

                ' The working columns are added to each invoice's table. The merged table is
                ' cloned from the first invoice's table, so later tables must have the same
                ' columns in the same order for the positional ItemArray copy below.
                dtbInvoices.Columns.Add("AmountToApply", Type.GetType("System.Decimal"))
                dtbInvoices.Columns.Add("IsApplied", Type.GetType("System.Boolean"))

                ' Set all teh load invoices amounts to be applied to 0
                For Each drwFreightBill In dtbInvoices.Rows
                    drwFreightBill.Item("AmountToApply") = 0
                    drwFreightBill.Item("IsApplied") = False
                Next

                ' Divid up the settlement among the load invoices until we run out of money remaining or load invoices left to apply to.
                Do
                    ' Find the freight bill that doeshave an exact amount
                    drwFreightBill = Nothing
                    ' InvariantCulture keeps a period as the decimal separator, as the filter
                    ' expression syntax expects, whatever the user's locale.
                    arrRows = dtbInvoices.Select("Balance = " & decNeedToApply.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND AmountToApply = 0")
                    If arrRows.Length > 0 Then
                        drwFreightBill = arrRows(0)
                    End If

                    ' Find the first freight who is not paid
                    If drwFreightBill Is Nothing Then
                        arrRows = dtbInvoices.Select("IsApplied = False")
                        If arrRows.Length > 0 Then
                            drwFreightBill = arrRows(0)
                        End If
                    End If

                    ' We didn't find a freight bill to pay so exit this loop
                    If drwFreightBill Is Nothing Then
                        ' Every bill is now marked applied, so any remainder carries over to the
                        ' next invoice.
                        Exit Do
                    End If

                    ' Apply the correct amount to this load invoice
                    If Nz(drwFreightBill.Item("Balance"), 0) <= decNeedToApply Then
                        drwFreightBill.Item("AmountToApply") = drwFreightBill.Item("Balance")
                        drwFreightBill.Item("IsApplied") = True
                    Else
                        drwFreightBill.Item("AmountToApply") = decNeedToApply
                        drwFreightBill.Item("IsApplied") = True
                    End If

                    ' Decrement what we need to apply
                    decNeedToApply -= drwFreightBill.Item("AmountToApply")
                Loop While decNeedToApply <> 0

                ' Add the load invoices to the table
                If dtbLoadInvoices Is Nothing Then
                    dtbLoadInvoices = dtbInvoices.Clone
                End If
                For Each drwFreightBill In dtbInvoices.Rows
                    drwNewRow = dtbLoadInvoices.NewRow
                    drwNewRow.ItemArray = drwFreightBill.ItemArray
                    dtbLoadInvoices.Rows.Add(drwNewRow)
                Next
            Next


            ' Load the data into the grid
            Me.panLoadInvoices.SetDataTable(dtbLoadInvoices, "", "", Me.IsReadOnly, False)

            ' Update the totals
            Me.UpdateTotals()

            Me.UpdateUI()

        Catch ex As Exception
            Throw ex
        Finally
            lbo = Nothing
            ' Only the last invoice's table and the last filtered table are still referenced here;
            ' the merged table is handed to the grid and is not disposed.
            If dtbInvoices IsNot Nothing Then dtbInvoices.Dispose()
            dtbInvoices = Nothing
            If dtbFiltered IsNot Nothing Then dtbFiltered.Dispose()
            dtbFiltered = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Recalculates totals when a detail row is edited; the Populating check skips events raised
    ''' while the grid is being filled.
    ''' </summary>
    Private Sub GridPanel_GridMemberUpdated(ByVal sender As [PRILAVEX].ctlTFGridPanel, ByVal member As [PRILAVEX].ctlTFGridMember) Handles panLoadInvoices.GridMemberUpdated
        ' If we are populating then skip this event
        If Me.Populating = True Then Return

        ' Only handle the invoice transaction details
        If TypeOf member Is ctlTFInvoiceTransactionDetail Then
            Me.UpdateTotals()
        End If
    End Sub

    ''' <summary>
    ''' Sums AmountToApply over the grid rows, treating null as 0, and subtracts the sum from the
    ''' amount available. Example: 500 available and 320 applied leaves 180; 550 applied leaves -50.
    ''' UpdateUI runs in the Finally block so the labels refresh even when the sum fails, and the
    ''' error is shown without closing the form.
    ''' </summary>
    Private Sub UpdateTotals()

        Dim drwLoadInvoice As DataRow


        Try

            ' Update the applied amounts
            Me.mdecAppliedAmount = 0
            For Each drwLoadInvoice In Me.panLoadInvoices.MemberTable.Rows
                Me.mdecAppliedAmount += Nz(drwLoadInvoice.Item("AmountToApply"), 0)
            Next

            Me.mdecRemainingAmount = Me.mdecAmountToApply - Me.mdecAppliedAmount

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Me.UpdateUI()
            drwLoadInvoice = Nothing
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        ' Update the total amounts
        Me.lblAppliedAmountData.Text = String.Format("{0:c}", Me.mdecAppliedAmount)
        Me.lblTotalAmountToApplyData.Text = String.Format("{0:c}", Me.mdecAmountToApply)
        Me.lblRemainingAmountData.Text = String.Format("{0:c}", Me.mdecRemainingAmount)

        If Me.mdecRemainingAmount < 0 Then
            Me.lblRemainingAmount.ForeColor = Drawing.Color.Red
            Me.lblRemainingAmountData.ForeColor = Drawing.Color.Red
        Else
            Me.lblRemainingAmount.ForeColor = Drawing.Color.Black
            Me.lblRemainingAmountData.ForeColor = Drawing.Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Checks one edited row against the others and the row's balance. It only shows warnings and
    ''' always returns True, so it never blocks an edit; the hard checks are in the save.
    ''' </summary>
    Public Function ValidateInvoiceTransactionDetail(ByRef member As ctlTFInvoiceTransactionDetail) As Boolean
        Dim decOthersApplied As Decimal
        Dim drwLoadInvoice As DataRow

        For Each drwLoadInvoice In Me.panLoadInvoices.MemberTable.Rows
            ' A row is identified by LoadInvoiceID together with GLCodeID; the matching row is
            ' excluded so the member's new value, not its old one, is counted. Example: 500
            ' available, other rows total 300 and the member enters 250, so 550 triggers the first
            ' warning.
            If member.LoadInvoiceID = drwLoadInvoice.Item("LoadInvoiceID") And _
                member.GLCodeID = drwLoadInvoice.Item("GLCodeID") Then
                'Skip
            Else
                decOthersApplied += drwLoadInvoice.Item("AmountToApply")
            End If
        Next

        If (decOthersApplied + member.tfdecAmountToApply.Value) > Me.mdecAmountToApply Then
            MsgBox("WARNING: Applying " & member.tfdecAmountToApply.Value.ToString & " would exceed the amount you have available to apply.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
        End If
        If member.tfdecAmountToApply.Value > member.tfdecBalance.Value Then
            MsgBox("WARNING: You cannot apply " & member.tfdecAmountToApply.Value.ToString & " because that exceeds the balance of " & member.tfdecBalance.Value.ToString, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
        End If


        Call UpdateTotals()
        Return True
    End Function

    ''' <summary>
    ''' Validates before writing anything: no negative remainder, no row above its balance, and a
    ''' freshly computed total not above the available amount. Any failure shows a message and
    ''' leaves the form open.
    ''' </summary>
    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Dim lbo As BridaLin.IInvoices
        Dim drwLoadInvoice As DataRow
        Dim decTotalToApply As Decimal

        Try
            ' Get reference to the business logic object
            lbo = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)

            ' Do some checks
            If Me.mdecRemainingAmount < 0 Then Throw New Exception("You cannot apply more than is available to apply.")
            For Each drwLoadInvoice In Me.panLoadInvoices.MemberTable.Rows
                If drwLoadInvoice.Item("AmountToApply") > drwLoadInvoice.Item("Balance") Then
                    Throw New Exception("You cannot amount an amount greater than the balance to any transaction.")
                End If
            Next

            For Each drwLoadInvoice In Me.panLoadInvoices.MemberTable.Rows
                decTotalToApply += drwLoadInvoice.Item("AmountToApply")
            Next
            If decTotalToApply > Me.mdecAmountToApply Then
                Throw New Exception("The amount you have applied exeeds the total amount available for you to apply.")
            End If

            ' Save the amounts for all the load invoices
            For Each drwLoadInvoice In Me.panLoadInvoices.MemberTable.Rows
                ' Rows with a zero amount are not sent. "Cost" invoices go to the AP detail call
                ' and every other type goes to AR; the posting date is converted to an integer for
                ' the call.
                If drwLoadInvoice.Item("AmountToApply") <> 0 AndAlso Not Me.mlstSavedRows.Contains(drwLoadInvoice) Then
                    If mstrInvoiceType = "Cost" Then
                        lbo.SaveAPTransactionDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, Me.mintTransactionID, drwLoadInvoice.Item("InvoiceID"), drwLoadInvoice.Item("LoadInvoiceID"), Nz(drwLoadInvoice.Item("GLCodeID"), 0), drwLoadInvoice.Item("AmountToApply"), ConvertDateToInteger(Me.mdatPostDate), pobjUser.UserName)
                    Else
                        lbo.SaveARTransactionDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, Me.mintTransactionID, drwLoadInvoice.Item("InvoiceID"), drwLoadInvoice.Item("LoadInvoiceID"), Nz(drwLoadInvoice.Item("GLCodeID"), 0), drwLoadInvoice.Item("AmountToApply"), ConvertDateToInteger(Me.mdatPostDate), pobjUser.UserName)
                    End If
                    ' Added only after its server call returns, so if a later call throws, a retry
                    ' skips the rows already written.
                    Me.mlstSavedRows.Add(drwLoadInvoice)
                End If
            Next

            ' Shutdown the form with an OK response
            Me.Modified = False
            ' When the form is shown with ShowDialog, setting DialogResult closes it and returns
            ' OK; the Modified flag is cleared first.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            lbo = Nothing
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Keeps the links right-aligned with an 8-pixel margin, the grid's left and right margins
    ''' equal, and the totals row 8 pixels above the bottom edge, with the grid filling the space
    ''' above it. Each axis is adjusted only when ResizeFormWidth or ResizeFormHeight is at least
    ''' the form's minimum size. Errors are swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            Call MyBase.OnResize(e)

            ' Handle the width changes
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.lnkCancel.Left = Me.ClientRectangle.Width - 8 - Me.lnkCancel.Width
                Me.lnkSave.Left = Me.lnkCancel.Left - Me.lnkCancel.Width - 8

                Me.panLoadInvoices.Width = Me.ClientRectangle.Width - (Me.panLoadInvoices.Left * 2)
            End If

            ' Handle the height changes
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The other labels and the links are aligned to this top, so it has to be set
                ' first.
                Me.lblTotalAmountToApply.Top = Me.ClientRectangle.Height - Me.lblTotalAmountToApply.Height - 8
                Me.lblTotalAmountToApplyData.Top = Me.lblTotalAmountToApply.Top
                Me.lblAppliedAmount.Top = Me.lblTotalAmountToApply.Top
                Me.lblAppliedAmountData.Top = Me.lblTotalAmountToApply.Top
                Me.lblRemainingAmount.Top = Me.lblTotalAmountToApply.Top
                Me.lblRemainingAmountData.Top = Me.lblTotalAmountToApply.Top
                Me.lnkSave.Top = Me.lblTotalAmountToApply.Top
                Me.lnkCancel.Top = Me.lblTotalAmountToApply.Top

                Me.panLoadInvoices.Height = Me.lblTotalAmountToApply.Top - Me.panLoadInvoices.Top - 8

            End If

        Catch ex As Exception
            ' Do not show this error, but handle it here in case it appears on load
        End Try

    End Sub

End Class
