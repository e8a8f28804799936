' Shows one payment batch group fetched from the IAudits remoting service, lists its audit batches
' with a count and pay total, and lets the user close the group out into invoices, print it,
' delete it, or open a listed audit batch or linked invoice batch. Setting AuditBatchGroupID does
' the main work: it fetches the group, fills the header fields, keeps the invoice counts, loads
' the list and then recomputes the totals. Closeout and F5 both end by setting that property again
' to reload the form. Closeout depends on mintChargeInvoices from the last load and on an invoice
' date and first invoice number, which it sets itself or which SetCreateInvoicesOptions stores.
' Print and delete send the stored group ID.
Option Compare Text

Imports BridaLin

Partial Public Class frmAuditBatchGroup
    Inherits frmTFBase

    ''' <summary>
    ''' Index of the TotalPayAmount column set up in SetupColumnHeaders (Batch ID 0, Bill To 1,
    ''' Carrier 2, Collect Amt 3, Pay Amt 4); reordering those columns changes what UpdateTotals adds up.
    ''' </summary>
    Private Const SUBITEM_TOTALPAYAMOUNT As Integer = 4

    ''' <summary>
    ''' ID of the loaded group; it stays 0 until the AuditBatchGroupID setter finds a row, and
    ''' UpdateUI enables Print and Delete only when it is nonzero.
    ''' </summary>
    Private mintAuditBatchGroupID As Integer
    ''' <summary>
    ''' Charge invoice count from the last load, with a null read as 0; a value above 0 makes
    ''' closeout show the options dialog first.
    ''' </summary>
    Private mintChargeInvoices As Integer
    Private mintCostInvoices As Integer
    ''' <summary>
    ''' Invoice date as an integer that closeout sends, either stored by SetCreateInvoicesOptions or
    ''' set from ConvertDateToInteger(Today) when there are no charge invoices.
    ''' </summary>
    Private mintInvoiceDate As Integer
    Private mstrFirstInvoiceNumber As String

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeForm runs after the designer code, so the list columns exist before any group ID
    ''' is assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Audit Batches"
        End Get
    End Property

    ''' <summary>
    ''' Stores the date and first number for the next closeout; they are kept until the next call,
    ''' or until closeout overwrites them for a group with no charge invoices.
    ''' </summary>
    Public Sub SetCreateInvoicesOptions(ByVal intInvoiceDate As Integer, ByVal strFirstInvoiceNumber As String)
        mintInvoiceDate = intInvoiceDate
        mstrFirstInvoiceNumber = strFirstInvoiceNumber
    End Sub

    Public Property AuditBatchGroupID() As Integer
        Get
            Return mintAuditBatchGroupID
        End Get
        Set(ByVal Value As Integer)
            Dim dsAuditBatchGroup As DataSet
            Dim drAuditBatchGroup As DataRow
            Dim dtChargeInvoiceCreatedDate As Date
            Dim dtCostInvoiceCreatedDate As Date

            Try
                ' The returned DataSet is read for an AuditBatchGroups table, whose first row
                ' fills the header, and an AuditBatches table, which fills the list.
                dsAuditBatchGroup = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits).GetAuditBatchGroupExt(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)

                If dsAuditBatchGroup.Tables("AuditBatchGroups").Rows.Count = 0 Then
                    ' Caught below and shown to the user; the previous ID and all displayed fields
                    ' are left unchanged.
                    Throw New Exception("Payment batch group not found.")
                Else
                    ' The ID is stored only once a row exists, so a failed lookup never replaces
                    ' the current group.
                    mintAuditBatchGroupID = Value

                    drAuditBatchGroup = dsAuditBatchGroup.Tables("AuditBatchGroups").Rows(0)
                    Me.tfdecAuditBatchGroupID.Value = CDec(drAuditBatchGroup.Item("AuditBatchGroupID"))
                    Me.txtBillToName.Text = Nz(drAuditBatchGroup.Item("BillToContactName"))
                    If IsDBNull(drAuditBatchGroup.Item("CreatedDate")) = True Then
                        Me.txtCreatedDate.Text = ""
                    Else
                        Me.txtCreatedDate.Text = Nz(drAuditBatchGroup.Item("CreatedDate"))
                    End If
                    Me.txtCreatedBy.Text = Nz(drAuditBatchGroup.Item("CreatedUserName"))
                    If IsDBNull(drAuditBatchGroup.Item("ChargeInvoiceBatchCreatedDate")) = False Then
                        dtChargeInvoiceCreatedDate = CType(drAuditBatchGroup.Item("ChargeInvoiceBatchCreatedDate"), Date)
                    End If
                    If IsDBNull(drAuditBatchGroup.Item("CostInvoiceBatchCreatedDate")) = False Then
                        dtCostInvoiceCreatedDate = CType(drAuditBatchGroup.Item("CostInvoiceBatchCreatedDate"), Date)
                    End If
                    ' An unset Date equals Nothing, so a null column counts as "not closed out".
                    ' When both dates are present the later one is shown.
                    If dtChargeInvoiceCreatedDate = Nothing And dtCostInvoiceCreatedDate = Nothing Then
                        Me.txtClosedOut.Text = ""
                    ElseIf dtChargeInvoiceCreatedDate <> Nothing And dtCostInvoiceCreatedDate = Nothing Then
                        ' Only the charge date is present, so it is shown as the closed-out date.
                        Me.txtClosedOut.Text = dtChargeInvoiceCreatedDate
                    ElseIf dtCostInvoiceCreatedDate <> Nothing And dtChargeInvoiceCreatedDate = Nothing Then
                        Me.txtClosedOut.Text = dtCostInvoiceCreatedDate
                    ElseIf dtChargeInvoiceCreatedDate > dtCostInvoiceCreatedDate Then
                        Me.txtClosedOut.Text = dtChargeInvoiceCreatedDate
                    Else
                        Me.txtClosedOut.Text = dtCostInvoiceCreatedDate
                    End If
                    ' Nz supplies 0 when either count column is null, so closeout treats the group
                    ' as having no charge invoices.
                    mintChargeInvoices = Nz(drAuditBatchGroup.Item("ChargeInvoices"), 0)
                    mintCostInvoices = Nz(drAuditBatchGroup.Item("CostInvoices"), 0)
                    If IsDBNull(drAuditBatchGroup.Item("ChargeInvoiceBatchID")) Then
                        Me.txtChargeInvoiceBatchID.Text = ""
                    Else
                        Me.txtChargeInvoiceBatchID.Text = drAuditBatchGroup.Item("ChargeInvoiceBatchID").ToString
                    End If
                    If IsDBNull(drAuditBatchGroup.Item("CostInvoiceBatchID")) Then
                        Me.txtCostInvoiceBatchID.Text = ""
                    Else
                        Me.txtCostInvoiceBatchID.Text = drAuditBatchGroup.Item("CostInvoiceBatchID").ToString
                    End If
                    drAuditBatchGroup = Nothing

                    ' UpdateTotals must come after this line because it counts and sums the rows
                    ' now shown in the list.
                    Me.tflvwResults.SetDataTable(dsAuditBatchGroup.Tables("AuditBatches"), New String() {"AuditBatchID"})

                    UpdateTotals()
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' The DataSet is disposed on success and on failure alike.
                If Not dsAuditBatchGroup Is Nothing Then dsAuditBatchGroup.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Opens the "Payment Batch Groups" report as a non-modal MDI child, passing the current group
    ''' ID as a Number parameter.
    ''' </summary>
    Public Sub PrintAuditBatchGroup()
        'objects
        Dim colParameters As Collection = New Collection

        Try
            'initialize
            colParameters.Add(New clsReportParameter("@AuditBatchGroupID", CType(mintAuditBatchGroupID, String), "Number"))

            'display report
            With New frmRptBase
                .Parameters = colParameters
                .CategoryDescription = "Payment Batch Groups"
                .MdiParent = pfrmMDIMain
                .Show()
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub DeleteAuditBatchGroup()
        'booleans
        Dim blnDeleted As Boolean

        Try
            'initialize
            blnDeleted = False

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Are you sure you want to delete this payment batch group?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' The form closes only when the service returns True; False leaves it open.
            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits).DeleteAuditBatchGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAuditBatchGroupID, pobjUser.UserName) = True Then
                blnDeleted = True
                Me.Close()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Exit Sub inside the Try still runs this Finally block, so UpdateUI also runs when
            ' the user answers No, when the service returns False, or after an error.
            If blnDeleted = False Then
                'update the UI
                UpdateUI()
            End If
        End Try
    End Sub

    Private Sub InitializeForm()
        'initialize the base
        MyBase.TFInitializeForm()

        'setup the listview control
        SetupColumnHeaders()

    End Sub

    ''' <summary>
    ''' Column order fixes the subitem indexes, and UpdateTotals reads Pay Amt through
    ''' SUBITEM_TOTALPAYAMOUNT (4).
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwResults

            .TFClear()

            .TFAddColumn("AuditBatchID", "Batch ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("BillToContactCode", "Bill To", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("AgentContactCode", "Carrier", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("BatchTotal", "Collect Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("TotalPayAmount", "Pay Amt", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("NumberOfAudits", "Audits", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("PayReferenceNumber", "Pay Ref", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("PayDateInt", "Pay Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("FundReferenceNumber", "Fund Ref", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("FundDateInt", "Fund Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")

        End With

    End Sub

    ''' <summary>
    ''' Counts the listed rows and adds up the text of each row's Pay Amt cell with CDec; text that
    ''' CDec cannot convert throws, the error is shown, and the totals keep their earlier values.
    ''' </summary>
    Private Sub UpdateTotals()
        Dim objItem As ListViewItem

        Try
            Dim dec1099Count As Decimal
            Dim dec1099Total As Decimal

            dec1099Count = 0
            dec1099Total = 0

            For Each objItem In tflvwResults.Items
                dec1099Count = dec1099Count + 1
                ' Example: two rows whose Pay Amt cells read 10.00 and 5.50 give a count of 2 and
                ' a total of 15.50, shown in currency format.
                dec1099Total = dec1099Total + CDec(objItem.SubItems(SUBITEM_TOTALPAYAMOUNT).Text)
            Next

            tfdecTotalAuditBatches.Value = dec1099Count
            txtTotalPayAmount.Text = Format(dec1099Total, "Currency")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            ' Any exception during resizing is caught and ignored, so a layout error never reaches
            ' the user.
            MyBase.OnResize(e)

            'adjust the width to fit new form size
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Widths change only while ResizeFormWidth is at least the minimum width; fraMain
                ' keeps the same margin on both sides as on its left.
                Me.fraMain.Width = Me.ClientSize.Width - (Me.fraMain.Left * 2)
                Me.fraResults.Width = Me.fraMain.Width
                Me.tflvwResults.Width = Me.fraResults.Width - (Me.tflvwResults.Left * 2)
                ' The closeout link sits 8 pixels inside fraMain's right edge, and the close link
                ' is placed at the same Left so the two stay aligned.
                Me.lnkCloseout.Left = Me.fraMain.Width - 8 - Me.lnkCloseout.Width
                Me.lnkClose.Left = Me.lnkCloseout.Left
            End If
            'adjust the height to fit the new form size
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The results frame reaches to 8 pixels above the bottom of the client area, and
                ' the list stops 8 pixels above the frame's bottom.
                Me.fraResults.Height = Me.ClientSize.Height - Me.fraResults.Top - 8
                Me.tflvwResults.Height = Me.fraResults.Height - 8 - Me.tflvwResults.Top
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        Dim intAuditBatchID As Integer

        Try
            ' The first selected item's Tag must convert to an Integer; otherwise the error is
            ' shown and no form opens.
            intAuditBatchID = CType(tflvwResults.SelectedItems(0).Tag, Integer)

            With New frmAuditBatch
                .AuditBatchID = intAuditBatchID
                .MdiParent = basMain.pfrmMDIMain
                .Show()
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkCloseout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCloseout.LinkClicked
        Dim dsAuditBatchGroup As DataSet
        Dim drExceptions As DataRow
        Dim strCreateResults As String
        Dim strExceptions As String

        Try
            ' The user picks the invoice date and first number only when there are charge
            ' invoices; Cancel leaves before the service is called.
            If mintChargeInvoices > 0 Then
                Using frmOptions As New frmCreateInvoicesOptions
                    frmOptions.ReturnForm = Me
                    If frmOptions.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
                End Using
            Else
                mintInvoiceDate = ConvertDateToInteger(Today)
                ' Without charge invoices the closeout uses today's date and "0" as the first
                ' number.
                mstrFirstInvoiceNumber = "0"
            End If

            ' The result DataSet is read for a Messages table, whose first row gives the summary
            ' text, and an Errors table with one row per batch whose totals did not match.
            dsAuditBatchGroup = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), IAudits).CreateAuditBatchGroupInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAuditBatchGroupID, mintInvoiceDate, mstrFirstInvoiceNumber, pobjUser.UserName)

            ' If the Messages table has no rows, Rows(0) throws; the error is shown and the form
            ' is not reloaded.
            strCreateResults = Nz(dsAuditBatchGroup.Tables("Messages").Rows(0).Item("Message"))
            strExceptions = ""
            For Each drExceptions In dsAuditBatchGroup.Tables("Errors").Rows
                If strExceptions <> "" Then strExceptions = strExceptions & ControlChars.CrLf
                ' Example: an error row for batch 12 with BatchTotal 100 and InvoiceTotal 90 adds
                ' the line "Batch ID: 12, Batch Pay Total: 100.00, Closeout Total: 90.00", with
                ' both amounts in currency format.
                strExceptions = strExceptions & "Batch ID: " & Nz(drExceptions.Item("AuditBatchID"), 0)
                strExceptions = strExceptions & ", Batch Pay Total: " & Format(Nz(drExceptions.Item("BatchTotal"), 0), "Currency")
                strExceptions = strExceptions & ", Closeout Total: " & Format(Nz(drExceptions.Item("InvoiceTotal"), 0), "Currency")
            Next
            If strExceptions <> "" Then
                ' Error lines follow the summary message on new lines in the same message box.
                strCreateResults = strCreateResults & ControlChars.CrLf & strExceptions
            End If
            MsgBox(strCreateResults, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

            ' Setting the property again reloads the group, so the closed-out date and the invoice
            ' batch IDs from this closeout appear.
            Me.AuditBatchGroupID = mintAuditBatchGroupID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkDone_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Modified = False
        Me.Close()
    End Sub

    Private Sub frmAuditBatchGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            ' F5 reloads the current group by running the AuditBatchGroupID setter again.
            Me.AuditBatchGroupID = mintAuditBatchGroupID
        End If
    End Sub

    ''' <summary>
    ''' New and Open are always enabled, Save and Undo always disabled, and Print and Delete enabled
    ''' only while a group is loaded.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        'update the main app
        With pfrmMDIMain
            .SetApplicationFunction("File.New", True)
            .SetApplicationFunction("File.Open", True)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", mintAuditBatchGroupID <> 0)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", mintAuditBatchGroupID <> 0)
        End With

        'update the base
        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' The hand cursor, set on MouseEnter only when the box holds an ID, works as the signal that
    ''' the box can be opened; a click while the cursor is an I-beam does nothing.
    ''' </summary>
    Private Sub txtIDTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChargeInvoiceBatchID.Click, txtCostInvoiceBatchID.Click
        Dim intInvoiceBatchID As Integer

        Try

            If CType(sender, TextBox).Cursor = Cursors.Hand Then
                If sender Is txtChargeInvoiceBatchID Then
                    ' The text was written from the batch ID's ToString, so it is expected to
                    ' convert back to an Integer; if it does not, the error is shown.
                    intInvoiceBatchID = CType(txtChargeInvoiceBatchID.Text, Integer)
                ElseIf sender Is txtCostInvoiceBatchID Then
                    intInvoiceBatchID = CType(txtCostInvoiceBatchID.Text, Integer)
                End If
            Else
                Exit Sub
            End If

            With New frmInvoiceBatch
                .InvoiceBatchID = intInvoiceBatchID
                .MdiParent = basMain.pfrmMDIMain
                .Show()
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' An empty box never gets the hand cursor, so clicking an empty ID box opens nothing.
    ''' </summary>
    Private Sub txtIDTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChargeInvoiceBatchID.MouseEnter, txtCostInvoiceBatchID.MouseEnter
        If CType(sender, TextBox).Text <> "" Then
            CType(sender, TextBox).Cursor = Cursors.Hand
        End If

    End Sub

    ''' <summary>
    ''' Puts back the I-beam only for boxes that have an ID, since only those were given the hand
    ''' cursor on MouseEnter.
    ''' </summary>
    Private Sub txtIDTextBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChargeInvoiceBatchID.MouseLeave, txtCostInvoiceBatchID.MouseLeave
        If CType(sender, TextBox).Text <> "" Then
            CType(sender, TextBox).Cursor = Cursors.IBeam
        End If

    End Sub

End Class
