' Lets the user pick a carrier's unbatched audits and add them to an existing audit batch through
' the remoted IAudits service. Setting AuditBatchID loads the batch, reads its carrier and bill-to
' contacts, and fills the list with that pair's audits still waiting for a batch. lnkOk sends the
' stored batch ID, so the property is set before the user confirms. Checking items, Select All and
' Deselect All all recompute the audit count, the distinct-carrier count and the pay total. The
' Populating flag keeps the ItemCheck handler quiet during bulk changes.
Imports BridaLin

Public Class frmAuditBatchAddAudit
    Inherits frmTFBase


    ''' <summary>
    ''' Stored only after the batch lookup returns a row, so a failed lookup leaves the earlier
    ''' value in place.
    ''' </summary>
    Private mintAuditBatchID As Integer 'Audit Batch ID from invoice table

    ''' <summary>
    ''' These SubItems indexes match the fourth and fifth columns added in SetupColumnHeaders
    ''' (Carrier and Amount), so reordering those columns means changing these constants.
    ''' </summary>
    Private Const SUBITEM_AGENTCONTACTCODE As Integer = 3
    Private Const SUBITEM_PAYAMOUNT As Integer = 4


    ''' <summary>
    ''' Columns are built here, before AuditBatchID supplies any rows.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call InitializeForm()

    End Sub

    Public Property AuditBatchID() As Integer
        Get
            Return mintAuditBatchID
        End Get
        Set(ByVal Value As Integer)

            Dim ds As DataSet

            Try

                ' The offset and today's date as an integer are both passed to GetAuditsToBatch.
                Dim intUTCOffset As Integer = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)) 'Get # of hours of difference between UTC and local

                Dim objAudits As IAudits = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits)

                Dim intCarrierID As Integer
                Dim intBillToID As Integer

                ds = objAudits.GetAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)

                ' An unknown batch ID raises here, before mintAuditBatchID changes.
                If ds.Tables("AuditBatches").Rows.Count = 0 Then Throw New Exception("Payment batch not found.")

                mintAuditBatchID = Value
                ' The batch's carrier and bill-to contacts together limit which audits the second
                ' query returns.
                intCarrierID = CInt(ds.Tables("AuditBatches").Rows(0).Item("AgentContactID"))
                intBillToID = CInt(ds.Tables("AuditBatches").Rows(0).Item("BillToContactID"))

                ' The first result is disposed before the variable is reused; the Finally disposes
                ' the second.
                ds.Dispose()

                'Load up the carrier related AP Audits
                ds = objAudits.GetAuditsToBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intBillToID, intCarrierID, _
                                                ConvertDateToInteger(Today), intUTCOffset)

                ' By this point the batch ID is already stored, even when the list stays empty and
                ' this raises.
                If ds.Tables("Audits").Rows.Count = 0 Then Throw New Exception("There are no unbatched audits for this carrier.")
                ' Keys rows by AuditID, and lnkOk later reads each checked item's Tag as the audit
                ' ID it sends.
                Me.tflvwResults.SetDataTable(ds.Tables("Audits"), "AuditID")  'Regular data table

            Catch ex As Exception
                ' Errors go back to the code that set the property.
                Throw ex

            Finally
                If ds IsNot Nothing Then ds.Dispose()

            End Try

        End Set
    End Property


    Private Sub InitializeForm()

        Call MyBase.TFInitializeForm()
        Call SetupColumnHeaders()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            ' Width and height are laid out separately, and each only when the form is at least
            ' its minimum size in that direction.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraResults.Width = ClientSize.Width - (fraResults.Left * 2)
                lnkCancel.Left = fraResults.Left + fraResults.Width - lnkCancel.Width
                ' OK sits 8 pixels to the left of Cancel, which is kept right-aligned with the
                ' frame.
                lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width
                tflvwResults.Width = fraResults.Width - (tflvwResults.Left * 2)
                panTotals.Width = tflvwResults.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraResults.Height = ClientSize.Height - 8 - lnkOk.Height - 8 - fraResults.Top
                ' Leaves 8-pixel gaps for the select links and totals panel, e.g. frame 400, list
                ' top 20, totals 30, link 15 gives 400-20-8-30-8-15-8 = 311.
                tflvwResults.Height = fraResults.Height - tflvwResults.Top - 8 - panTotals.Height - 8 - lnkSelectAll.Height - 8
                lnkSelectAll.Top = tflvwResults.Top + tflvwResults.Height + 8
                lnkDeselectAll.Top = lnkSelectAll.Top
                panTotals.Top = lnkSelectAll.Top + lnkSelectAll.Height + 8
                lnkOk.Top = fraResults.Top + fraResults.Height + 8
                lnkCancel.Top = lnkOk.Top
            End If

        Catch ex As Exception
            'Probably control size adjustments.  Ignore...

        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With Me.tflvwResults

            .TFClear()
            ' The check boxes are tied to the IsChecked column of the loaded table.
            .CheckedColumnName = "IsChecked"

            .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")

            .TFAddColumn("BillToContactCode", "Bill To", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("AgentContactCode", "Carrier", 80, HorizontalAlignment.Center, "")

            .TFAddColumn("PayAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("PaymentStatus", "Audit Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("InvoiceStatus", "Inv. Status", 100, HorizontalAlignment.Center, "")

            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")

        End With

    End Sub

    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        Try
            ' While Populating is set, the ItemCheck handler returns at once, so totals are
            ' recomputed once at the end instead of once per item.
            Me.Populating = True
            With Me.tflvwResults
                For i As Integer = 0 To .Items.Count - 1
                    .Items(i).Checked = True
                Next
            End With
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            Call UpdateUI()
            Me.Populating = False
            ' Runs after Populating is cleared, so the final totals reflect every change made in
            ' the loop.
            Call UpdateTotals()
        End Try
    End Sub

    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
        Try
            Me.Populating = True
            With Me.tflvwResults
                For i As Integer = 0 To .Items.Count - 1
                    .Items(i).Checked = False
                Next
            End With
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            Call UpdateUI()
            Me.Populating = False
            Call UpdateTotals()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the checked audits, counts distinct carriers, and sums pay amounts. For example,
    ''' checked rows with carriers A, A, B and amounts 10, 20, 5 give 3 audits, 2 batches and a
    ''' total of 35.
    ''' </summary>
    Private Sub UpdateTotals()

        Dim itmLoop As ListViewItem
        Dim decResults As Decimal
        Dim colCarriers As Collection
        Dim decPay As Decimal

        Try

            decResults = New Decimal()
            colCarriers = New Collection()

            decPay = New Decimal()

            For Each itmLoop In Me.tflvwResults.CheckedItems
                decResults += 1
                Try
                    ' The Collection is keyed by carrier code, so a repeated code raises and is
                    ' ignored, which leaves one entry per carrier.
                    colCarriers.Add(itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text, itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                Catch ex As Exception
                    'Just means the carrier already exists. Don't worry about it.
                End Try
                ' Parses the amount from the displayed cell text rather than from the data table.
                decPay += CDec(itmLoop.SubItems(SUBITEM_PAYAMOUNT).Text)
            Next

            Me.tfdecTotalAudits.Value = decResults
            ' Each distinct carrier counts as one batch in the totals.
            Me.tfdecTotalBatches.Value = colCarriers.Count
            Me.txtTotalPayAmount.Text = Format(decPay, "Currency")

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
            colCarriers = Nothing

        Finally
            itmLoop = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' ItemCheck is raised before the item's check state changes, so CheckedItems still shows the
    ''' old state. The item being checked is added first by hand.
    ''' </summary>
    Private Sub tflvwResults_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwResults.ItemCheck
        Dim itmLoop As ListViewItem
        Dim decResults As Decimal
        Dim colCarriers As Collection
        Dim decPay As Decimal

        Try

            If Me.Populating Then Exit Sub
            decResults = New Decimal()
            colCarriers = New Collection()

            decPay = New Decimal()

            If e.NewValue = CheckState.Checked Then
                itmLoop = tflvwResults.Items(e.Index)
                decResults += 1
                Try
                    colCarriers.Add(itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text, itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                Catch ex As Exception
                    'Just means the carrier already exists. Don't worry about it.
                End Try
                decPay += CDec(itmLoop.SubItems(SUBITEM_PAYAMOUNT).Text)
            End If

            For Each itmLoop In tflvwResults.CheckedItems
                ' Skipping e.Index handles both directions: a newly checked item is counted once,
                ' above, and a newly unchecked item drops out of the totals.
                If itmLoop.Index = e.Index Then
                    'Ignore, already completed them ahead from e.NewValue=checked.

                Else
                    decResults += 1
                    Try
                        colCarriers.Add(itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text, itmLoop.SubItems(SUBITEM_AGENTCONTACTCODE).Text)
                    Catch ex As Exception
                        'Just means the carrier already exists. Don't worry about it.
                    End Try
                    decPay += CDec(itmLoop.SubItems(SUBITEM_PAYAMOUNT).Text)
                End If
            Next

            Me.tfdecTotalAudits.Value = decResults
            Me.tfdecTotalBatches.Value = colCarriers.Count
            Me.txtTotalPayAmount.Text = Format(decPay, "Currency")

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            itmLoop = Nothing
            colCarriers = Nothing

        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Dim intAudits() As Integer
        Dim itmChecked As ListViewItem
        Dim intLoop As Integer
        Dim blnSuccess As Boolean

        Try

            blnSuccess = False
            ' Nothing is sent when no audits are checked.
            If Me.tflvwResults.CheckedItems.Count = 0 Then Throw New Exception("There are no audits selected.")

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The array is sized to the checked count so each slot gets one audit ID.
            ReDim intAudits(Me.tflvwResults.CheckedItems.Count - 1)
            intLoop = 0
            For Each itmChecked In Me.tflvwResults.CheckedItems
                intAudits(intLoop) = CInt(itmChecked.Tag)
                intLoop += 1
            Next

            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits)
                ' Only a True result from the service marks the add as successful.
                If .AddAuditsToAuditBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAuditBatchID, _
                                          intAudits, pobjUser.UserName) = True Then blnSuccess = True

            End With

            ' On failure the form stays open, and the Finally refreshes it through UpdateUI.
            If blnSuccess Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
            itmChecked = Nothing
            If blnSuccess = False Then Call UpdateUI()

        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Closing always clears Modified before the base class handles OnClosing.
        Me.Modified = False
        MyBase.OnClosing(e)

    End Sub

End Class
