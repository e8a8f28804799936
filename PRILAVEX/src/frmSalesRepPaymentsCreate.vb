' Lets a user choose a sales rep and, optionally, a bill-to contact, list the commissions still
' owed up to a PRO Date To cutoff, and create a payment for them through the remote ISalesReps
' service. The chosen IDs live in fields that the SalesRepID and ContactID properties fill,
' whether from search dialogs or from typing in the ID box. Both service calls read those same
' fields together with PRO Date To. Getting commissions fills the results list, while creating
' payments does not use the listed rows. Option Compare Text makes string checks such as the
' contact type test case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmSalesRepPaymentsCreate
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Set by the bill-to search link before its dialog opens; the ContactID setter stores a value
    ''' only when this is "BillTo".
    ''' </summary>
    Private mstrContactType As String

    'SalesRep variables
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Zero means no rep is selected, and zero is passed unchanged to both service calls.
    ''' </summary>
    Private mintSalesRepID As Integer

    ''' <summary>
    ''' True when the ID box text has changed since the box gained focus; Enter resets it,
    ''' TextChanged sets it and Leave reads it to decide whether to look up the rep.
    ''' </summary>
    Private mbSalesRepIDModified As Boolean = False

#Region "Form Members"

    Public Sub New()
        Call Me.InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Call MyBase.TFInitializeForm()

        Me.datPaymentDate.Value = Today
        ' PRO Date From is cleared and is not sent to either service call; only PRO Date To sets
        ' the cutoff.
        Me.datPRODateFrom.Value = Nothing
        Me.datPRODateTo.Value = Today

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Below the minimum width the controls keep their last layout instead of shrinking
            ' further.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal side margins, for example client width 800 with Left 8 gives a frame
                ' 784 wide.
                Me.fraCreateOptions.Width = Me.ClientSize.Width - (Me.fraCreateOptions.Left * 2)
                ' Right-aligns the link 10 pixels inside the frame, and the create link sits
                ' directly under it.
                Me.lnkGetOpenCommissions.Left = Me.fraCreateOptions.Width - 10 - Me.lnkGetOpenCommissions.Width
                Me.lnkCreatePayments.Left = Me.lnkGetOpenCommissions.Left

                Me.fraLoadInvoiceFilters.Width = Me.fraCreateOptions.Width
                Me.fraResults.Width = Me.fraCreateOptions.Width
                Me.tflvwResults.Width = Me.fraResults.Width - (Me.tflvwResults.Left * 2)
                Me.panTotals.Width = Me.tflvwResults.Width
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraResults.Height = Me.ClientSize.Height - Me.fraResults.Top - 8
                ' Stacks the list, the select links and the totals panel with 8-pixel gaps; for
                ' example frame height 400, list top 20, totals 30 and link 15 give a list height
                ' of 311.
                Me.tflvwResults.Height = Me.fraResults.Height - Me.tflvwResults.Top - 8 _
                            - Me.panTotals.Height - 8 - Me.lnkSelectAll.Height - 8

                ' Placed after the list height is set, so links and totals follow the list's new
                ' bottom edge.
                Me.lnkSelectAll.Top = Me.tflvwResults.Top + Me.tflvwResults.Height + 8
                Me.lnkDeselectAll.Top = Me.lnkSelectAll.Top
                Me.panTotals.Top = Me.lnkSelectAll.Top + Me.lnkSelectAll.Height + 8
            End If
        Catch ex As Exception
            'do not report
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns on each load, so repeated loads do not stack duplicate
    ''' headers.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwResults
            .TFClear()

            .TFAddColumn("LoadInvoiceSalesRepID", "LISRID", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("SalesRepID", "SR ID", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("SalesRepName", "SR name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AssignedToName", "Load Assgn.", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LoadInvoiceAmount", "Cust Charges", 100, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("AllocatedCostAmount", "Alloc. Cost", 100, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("PayableProfit", "Payable Profit", 100, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("CommissionRate", "Comm. Rate", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("CommissionAmount", "Comm. Amt.", 100, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("TotalOtherCommission", "Addl Comm.", 100, HorizontalAlignment.Left, "Decimal(2)")

        End With
    End Sub

    Private Sub lnkGetOpenCommissions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOpenCommissions.LinkClicked

        Dim objSalesReps As ISalesReps
        Dim objDS As DataSet

        Try
            ' The service object is resolved by type name through the remoting helper on each
            ' click.
            objSalesReps = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin")), ISalesReps)

            ' Sends the current rep and bill-to IDs, which may be zero, and PRO Date To as an
            ' integer date.
            objDS = objSalesReps.GetSalesRepCommissionsToPay(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        Me.mintSalesRepID, Me.mintBillToContactID, Me.datPRODateTo.IntValue, pobjUser.UserName)

            Call SetupColumnHeaders()

            ' LoadInvoiceSalesRepID is named as the key column for the rows.
            Call Me.tflvwResults.SetDataTable(objDS.Tables(0), New String() {"LoadInvoiceSalesRepID"})

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a nonzero ID; if no record is found it shows a message and resets the value to
    ''' zero, which clears the bill-to boxes.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim tblContacts As DataTable
            Try
                Cursor.Current = Cursors.WaitCursor

                If Value <> 0 Then
                    tblContacts = (CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)). _
                        GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If tblContacts.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", , pstrMsgBoxTitle)
                        Value = 0
                    End If
                End If

                ' For any other contact type nothing is stored, but the Finally block still marks
                ' the form modified.
                If Me.mstrContactType = "BillTo" Then
                    Me.mintBillToContactID = Value
                    If Me.mintBillToContactID = 0 Then
                        Me.txtBillToCode.Text = ""
                        Me.txtBillToName.Text = ""
                    Else
                        ' A nonzero value here means the lookup returned at least one row, so row
                        ' 0 exists.
                        Me.txtBillToCode.Text = Nz(tblContacts.Rows(0)("ContactCode"))
                        Me.txtBillToName.Text = Nz(tblContacts.Rows(0)("ContactName"))
                    End If

                End If


            Catch ex As Exception
                Call basErrorHandler.ShowErrorMsg(ex, False)

            Finally
                ' Runs even after an error, so the table is disposed and the UI refreshed on every
                ' path.
                If Not tblContacts Is Nothing Then
                    tblContacts.Dispose()
                End If
                MyBase.Modified = True
                Call Me.UpdateUI()
                Cursor.Current = Cursors.Default
            End Try

        End Set
    End Property

    ''' <summary>
    ''' The contact type must be set before ShowDialog, because the ContactID setter reads it.
    ''' </summary>
    Private Sub lnkGetBillToCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked

        Dim frmSearch As frmContactSearch

        Try
            frmSearch = New frmContactSearch()
            frmSearch.ReturnForm = Me


            ' Return contacts of type BillTo
            If sender.name = "lnkGetBillToCode" Then
                frmSearch.ContactType = "BillTo"
                Me.mstrContactType = "BillTo"
            End If
            ' Blocks until the dialog closes; the dialog gets this form as ReturnForm.
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            If Not frmSearch Is Nothing Then
                frmSearch.Dispose()
            End If
            Call UpdateUI()
        End Try

    End Sub

    Public Property SalesRepID() As Integer
        Get
            Return Me.mintSalesRepID
        End Get
        Set(ByVal Value As Integer)
            ' Zero clears the rep, any other value must match exactly one record, and on failure
            ' the error is shown rather than raised to the caller.
            Dim objSalesReps As ISalesReps
            Dim ds As DataSet

            Try
                objSalesReps = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin")), ISalesReps)

                If Value = 0 Then
                    Me.tfdecSalesRepID.Text = ""
                    Me.txtSalesRepName.Text = ""
                    Me.mintSalesRepID = 0
                Else
                    ds = objSalesReps.GetSalesRep(pRequestSettings, pobjUser.CompanyID, 0, Value)

                    ' Both no row and more than one row count as not found; the fields are cleared
                    ' before throwing so no stale rep stays selected.
                    If ds.Tables(0).Rows.Count <> 1 Then
                        Me.tfdecSalesRepID.Text = ""
                        Me.txtSalesRepName.Text = ""
                        Me.mintSalesRepID = 0
                        Throw New Exception("Sales rep not found.")
                    Else
                        ' Field, box and name are set together, so a later call never uses an ID
                        ' that was not verified.
                        Me.tfdecSalesRepID.Value = Value
                        Me.mintSalesRepID = Value
                        Me.txtSalesRepName.Text = ds.Tables(0).Rows(0)("SalesRepName").ToString()
                    End If
                End If
            Catch ex As Exception
                Call basErrorHandler.ShowErrorMsg(ex, False)
            End Try
        End Set

    End Property


    Private Sub lnkGetSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetSalesRep.LinkClicked

        Dim frmSearch As frmSalesRepSearch

        Try
            frmSearch = New frmSalesRepSearch()
            frmSearch.ReturnForm = Me
            ' Modal dialog; the choice comes back through ReturnForm.
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If Not frmSearch Is Nothing Then
                frmSearch.Dispose()
            End If
        End Try

    End Sub

    Private Sub tfdecSalesRepID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecSalesRepID.Enter
        Me.mbSalesRepIDModified = False
    End Sub


    Private Sub tfdecSalesRepID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecSalesRepID.Leave
        Try
            ' Looks up the rep only when the text was edited, so tabbing through the box does not
            ' repeat the service call; a failed conversion is caught and shown.
            If Me.mbSalesRepIDModified Then Me.SalesRepID = Convert.ToInt32(Me.tfdecSalesRepID.Value)

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub


    Private Sub tfdecSalesRepID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecSalesRepID.TextChanged
        ' Changes made while the form is populating do not count as user edits.
        If Not Me.Populating Then
            Me.mbSalesRepIDModified = True
        End If
    End Sub

    Private Sub lnkCreatePayments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreatePayments.LinkClicked

        Dim objSalesReps As ISalesReps
        Dim objDS As DataSet

        Try
            ' Any checked row stops the run, since the service pays everything outstanding for the
            ' rep up to the cutoff.
            If Me.tflvwResults.CheckedItems.Count > 0 Then
                Throw New Exception("Checking off loads is not currently supported.  Currently, this screen can create one check at a time for one sales rep for all commissions outstanding up to the PRO Date To specified.")
            End If

            objSalesReps = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin")), ISalesReps)

            ' Also sends the payment date and the trimmed first payment number.
            objDS = objSalesReps.CreateSalesRepPayments(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        Me.mintSalesRepID, Me.mintBillToContactID, Me.datPRODateTo.IntValue, Me.datPaymentDate.IntValue, _
                        Me.txtFirstPaymentNumber.Text.Trim(), pobjUser.UserName)
            ' An empty result is treated as failure even when no exception was raised.
            If objDS.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Check creation failed for unknown reason. Please contact administrator.")
            End If

            ' Reports only the first returned row's payment ID, check number and amount.
            MsgBox("Payment ID " & objDS.Tables(0).Rows(0)("SalesRepPaymentID").ToString() & ", Check " & objDS.Tables(0).Rows(0)("PaymentNumber").ToString() & " created for " & objDS.Tables(0).Rows(0)("PaymentAmount").ToString(), , pstrMsgBoxTitle)

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

#End Region

End Class
