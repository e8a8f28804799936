' Exports one invoice-export batch to a running QuickBooks desktop company, either as invoices or
' as invoice receipts. Each routine loads the batch as a seven-table DataSet from the
' BridaLin.IInvoices service and opens a QuickBooks session. It then makes sure every debit
' account, credit account and bill-to customer exists before it sends any document. Documents are
' sent one at a time through the SendMessage_QuickbooksXML_* helpers, which also get the output
' StreamWriter, and each result is written back per detail row through UpdateInvoiceExportDetail.
' Per-document failures are gathered and thrown together at the end, and Option Compare Text makes
' the status and account string comparisons case-insensitive.
Option Compare Text

Imports PRILAVEX.basMain

Partial Public Class frmInvoiceExport
    Inherits frmTFBase

    '
    'This function creates a quickbooks for windows export file.
    'This XML formatted file can be imported into intuit's quickbooks rel.2002.
    '
    Private Sub CreateFile_QuickbooksXML_ARInvoices(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
        ' Starts as Nothing so the Finally block can always try to close it; if opening the output
        ' file fails, that Close throws on Nothing and the error is swallowed there.
        Dim sw As System.IO.StreamWriter = Nothing

        Dim objInvoices As BridaLin.IInvoices
        Dim dsInvoiceExport As DataSet = Nothing
        Dim dr As DataRow
        Dim drDetail As DataRow
        Dim objRP As QBXMLRP2Lib.RequestProcessor2 = Nothing
        ' Stays Nothing unless BeginSession succeeds, and Finally checks it to decide whether a
        ' session must be ended.
        Dim strSessionTicket As String = Nothing
        Dim strMessage As String
        Dim strBankAccount As String
        ' Holds one text entry per failed invoice, so the run throws only after every invoice has
        ' been tried.
        Dim coErrors As New ArrayList
        Dim intExportedCounter As Integer
        Dim intTotalCounter As Integer
        Dim strErrorMessages As String
        Dim blnAlreadyHasStatus As Boolean
        Dim strOrigTitle As String = Nothing
        Dim drCustomer As DataRow

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            strOrigTitle = Me.Text

            ' Created first so every SendMessage call below is handed the same open stream; an
            ' existing file at this path is overwritten.
            sw = New System.IO.StreamWriter(strOutputFileName)

            objInvoices = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
            ' The tables are addressed by position, so the service must return at least seven
            ' tables in this order; the renames let the rest of the method use names instead of
            ' indexes.
            dsInvoiceExport = objInvoices.CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)

            With dsInvoiceExport
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "InvoiceCreditDebits"
                .Tables(5).TableName = "BillToContacts"
                .Tables(6).TableName = "Invoices"
            End With

            'Connect to quickbooks
            Try
                ' An empty application ID on a local desktop connection, plus an empty file name
                ' with qbFileOpenDoNotCare, makes QuickBooks use whichever company file is
                ' currently open.
                objRP = New QBXMLRP2Lib.RequestProcessor2
                objRP.OpenConnection2("", pstrMsgBoxTitle, QBXMLRP2Lib.QBXMLRPConnectionType.localQBD)
                strSessionTicket = objRP.BeginSession("", QBXMLRP2Lib.QBFileMode.qbFileOpenDoNotCare)
            Catch ex As Exception
                ' Only message text survives, because the original exception is not attached; the
                ' text match decides which of the two messages the caller sees.
                If ex.Message.IndexOf("QuickBooks is not running") >= 0 Then
                    Throw New Exception("QuickBooks must be running to export records.")
                Else
                    Throw New Exception("The following error occured while trying to connect to QuickBooks:" & vbNewLine & ex.Message)
                End If
            End Try

            'Make sure AR has been added
            For Each dr In dsInvoiceExport.Tables("DebitAccounts").Rows
                ' Accounts and customers are all set up before the first invoice, so a failure in
                ' any of these three loops ends the run with no invoice sent and no detail status
                ' changed.
                Try
                    SendMessage_QuickbooksXML_Account(sw, strSessionTicket, objRP, CType(dr("DebitAccount"), String), "AccountsReceivable")
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your debit accounts.  This is a fatal error and no invoices have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next
            'Make sure Income accounts have been added
            For Each dr In dsInvoiceExport.Tables("CreditAccounts").Rows
                Try
                    SendMessage_QuickbooksXML_Account(sw, strSessionTicket, objRP, CType(dr("CreditAccount"), String), "Income")
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your credit accounts.  This is a fatal error and no bills have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next
            'Make sure Customers have been added
            For Each dr In dsInvoiceExport.Tables("BillToContacts").Rows
                Try
                    SendMessage_QuickbooksXML_Customer(sw, strSessionTicket, objRP, dr)
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your customers.  This is a fatal error and no invoices have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next

            ' intTotalCounter counts every invoice visited, including declined re-exports;
            ' intExportedCounter counts only invoices that were sent and then marked.
            intExportedCounter = 0
            intTotalCounter = 0
            'Loop thru invoices
            For Each dr In dsInvoiceExport.Tables("Invoices").Rows
                intTotalCounter += 1
                ' (x of y)
                Me.Text = strOrigTitle & " (" & intTotalCounter & " of " & dsInvoiceExport.Tables("Invoices").Rows.Count & ")"
                ' On the third of ten invoices the title ends in "(3 of 10)". DoEvents lets the
                ' form repaint mid-loop, and the wait cursor is set again afterwards so it stays
                ' up while the next invoice is sent.
                Application.DoEvents()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' All work for one invoice sits inside this Try, so a failure marks only that
                ' invoice and the loop moves on.
                Try
                    blnAlreadyHasStatus = False
                    ' An invoice counts as already exported if any one of its detail rows says
                    ' Successful, in any letter case. These are the statuses loaded at the start,
                    ' not ones written during this run.
                    For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID"))
                        If Nz(drDetail("ExportStatus")) = "Successful" Then
                            blnAlreadyHasStatus = True
                        End If
                    Next
                    ' Yes clears the flag so the invoice is sent again. No skips it, and a skipped
                    ' invoice is counted in the total but not in the exported count.
                    If blnAlreadyHasStatus AndAlso MsgBoxResult.Yes = MsgBox("Invoice " & dr("InvoiceNumber") & " appears to have been exported already. Do you want to export it again?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) Then
                        blnAlreadyHasStatus = False
                    End If
                    If Not blnAlreadyHasStatus Then
                        strBankAccount = ""
                        ' Every credit/debit row of the invoice must name the same debit account.
                        ' Rows 1200 and 1200 pass and leave 1200; rows 1200 and 1300 throw on the
                        ' second row, and the invoice is logged as failed. With no rows, an empty
                        ' string is passed on.
                        For Each drDetail In dsInvoiceExport.Tables("InvoiceCreditDebits").Select("InvoiceID=" & dr("InvoiceID"))
                            If strBankAccount <> "" AndAlso strBankAccount <> drDetail("DebitAccount") Then
                                Throw New Exception("An invoice can only have one distinct debit account on it.")
                            End If
                            strBankAccount = CType(drDetail("DebitAccount"), String)
                        Next
                        'Send new invoice
                        drCustomer = dsInvoiceExport.Tables("BillToContacts").Select("ContactID=" & dr("BillToContactID"))(0)
                        ' The customer is the first BillToContacts row whose ContactID matches; if
                        ' none match, indexing the empty result throws and the invoice fails
                        ' before anything is sent.
                        SendMessage_QuickbooksXML_Invoice(sw, strSessionTicket, objRP, dr, drCustomer, strBankAccount, dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID")))
                        'Successful
                        For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID"))
                            ' Status is written only on the server, and the local rows keep their
                            ' loaded status. If this update throws after the send, the catch below
                            ' records the invoice as failed even though it was sent.
                            objInvoices.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drDetail("InvoiceExportID")), CInt(drDetail("InvoiceExportDetailID")), "Successful", pobjUser.UserName)
                        Next
                        intExportedCounter += 1
                    End If
                Catch ex As Exception
                    'Fail
                    coErrors.Add("Invoice " & dr("InvoiceNumber") & ": " & ex.Message)
                    For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID"))
                        ' The exception text becomes the stored status, so a later run will not
                        ' treat this invoice as already exported. If this update itself throws,
                        ' the exception leaves the loop and ends the whole run.
                        objInvoices.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drDetail("InvoiceExportID")), CInt(drDetail("InvoiceExportDetailID")), ex.Message, pobjUser.UserName)
                    Next
                End Try
            Next

            ' Any failure recorded above makes the run end in an exception; a declined re-export
            ' is not a failure.
            If coErrors.Count > 0 Then
                strErrorMessages = ""
                For Each strMessage In coErrors
                    strErrorMessages = strErrorMessages & strMessage & vbNewLine
                Next
                ' With ten invoices, one declined and two failed, this reads "7 of 10 bills were
                ' exported successfully" followed by the two error lines.
                strErrorMessages = "Errors occured while exporting these invoices to QuickBooks. " & intExportedCounter & " of " & intTotalCounter & " bills were exported successfully.  The following errors occured:" & vbNewLine & strErrorMessages
                Throw New Exception(strErrorMessages)
            End If
            ' mbSupressMessages hides only this summary; the re-export question above is asked
            ' either way.
            If Not mbSupressMessages Then
                MsgBox(intExportedCounter & " invoices were successfully exported.  There were no errors.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If

            ' Closing here finishes the file on success, and the Finally block closes it again and
            ' ignores any error from that.
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            ' Rethrown so the caller sees the error, with the Finally cleanup running first.
            Throw ex
        Finally
            Try
                sw.Close()
            Catch ex As Exception
            End Try
            sw = Nothing
            If Not dsInvoiceExport Is Nothing Then
                dsInvoiceExport.Dispose()
            End If
            dsInvoiceExport = Nothing
            dr = Nothing
            Try
                ' EndSession is called only when BeginSession issued a ticket, but CloseConnection
                ' runs whenever the processor was created. Errors here are swallowed so they
                ' cannot replace an exception already on its way out.
                If Not objRP Is Nothing Then
                    If strSessionTicket <> "" Then
                        objRP.EndSession(strSessionTicket)
                    End If
                    objRP.CloseConnection()
                End If
            Catch ex As Exception
            End Try
            ' The cursor and the title are restored even when the export fails.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Text = strOrigTitle
        End Try
    End Sub

    ''' <summary>
    ''' Sends the batch's receipts with the same setup and per-item flow as the invoice export. Here
    ''' table four holds the receipts, credit accounts are set up as Bank accounts, and detail rows
    ''' are matched by contact, reference number and account pair instead of InvoiceID.
    ''' </summary>
    Private Sub CreateFile_QuickbooksXML_ARReceipts(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
        Dim sw As System.IO.StreamWriter = Nothing

        Dim objInvoices As BridaLin.IInvoices
        Dim dsInvoiceExport As DataSet = Nothing
        Dim dr As DataRow
        Dim drDetail As DataRow
        Dim objRP As QBXMLRP2Lib.RequestProcessor2 = Nothing
        Dim strSessionTicket As String = Nothing
        Dim strMessage As String
        Dim coErrors As New ArrayList
        Dim intExportedCounter As Integer
        Dim intTotalCounter As Integer
        Dim strErrorMessages As String
        Dim blnAlreadyHasStatus As Boolean
        Dim strOrigTitle As String
        Dim drCustomer As DataRow

        ' Rebuilt for each receipt and reused by the status check, the send and both status
        ' updates, so all four act on the same detail rows.
        Dim strFilter As String = Nothing

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            strOrigTitle = Me.Text

            sw = New System.IO.StreamWriter(strOutputFileName)

            objInvoices = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
            dsInvoiceExport = objInvoices.CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)

            With dsInvoiceExport
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "CheckCreditDebits"
                .Tables(5).TableName = "BillToContacts"
                .Tables(6).TableName = "Invoices"
            End With

            'Connect to quickbooks
            Try
                objRP = New QBXMLRP2Lib.RequestProcessor2
                objRP.OpenConnection2("", pstrMsgBoxTitle, QBXMLRP2Lib.QBXMLRPConnectionType.localQBD)
                strSessionTicket = objRP.BeginSession("", QBXMLRP2Lib.QBFileMode.qbFileOpenDoNotCare)
            Catch ex As Exception
                If ex.Message.IndexOf("QuickBooks is not running") >= 0 Then
                    Throw New Exception("QuickBooks must be running to export records.")
                Else
                    Throw New Exception("The following error occured while trying to connect to QuickBooks:" & vbNewLine & ex.Message)
                End If
            End Try

            'Make sure AR has been added
            For Each dr In dsInvoiceExport.Tables("DebitAccounts").Rows
                ' As in the invoice export, a failure in any of these setup loops stops the run
                ' before any receipt is sent.
                Try
                    SendMessage_QuickbooksXML_Account(sw, strSessionTicket, objRP, CType(dr("DebitAccount"), String), "AccountsReceivable")
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your debit accounts.  This is a fatal error and no invoice receipts have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next
            'Make sure Bank accounts have been added
            For Each dr In dsInvoiceExport.Tables("CreditAccounts").Rows
                Try
                    ' Credit accounts are created here with type Bank, where the invoice export
                    ' uses Income.
                    SendMessage_QuickbooksXML_Account(sw, strSessionTicket, objRP, CType(dr("CreditAccount"), String), "Bank")
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your credit accounts.  This is a fatal error and no invoice receipts have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next
            'Make sure Customers have been added
            For Each dr In dsInvoiceExport.Tables("BillToContacts").Rows
                Try
                    SendMessage_QuickbooksXML_Customer(sw, strSessionTicket, objRP, dr)
                Catch ex As Exception
                    Throw New Exception("The following error occured while processing your customers.  This is a fatal error and no invoice receipts have been exported to Quickbooks." & vbNewLine & ex.Message)
                End Try
            Next

            intExportedCounter = 0
            intTotalCounter = 0
            'Loop thru receipts
            For Each dr In dsInvoiceExport.Tables("CheckCreditDebits").Rows
                ' Each CheckCreditDebits row is one receipt, and the row count drives the "(x of
                ' y)" title.
                intTotalCounter += 1
                ' (x of y)
                Me.Text = strOrigTitle & " (" & intTotalCounter & " of " & dsInvoiceExport.Tables("CheckCreditDebits").Rows.Count & ")"
                Application.DoEvents()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Try
                    ' Single quotes inside values are doubled for DataTable filter syntax, so
                    ' contact 5 with reference A'12 gives BillToContactID=5 AND
                    ' ReferenceNumber='A''12' AND CreditAccount='…' AND DebitAccount='…'. The
                    ' contact ID is inserted without quotes.
                    strFilter = "BillToContactID=" & dr("BillToContactID") & _
                        " AND ReferenceNumber='" & Replace(dr("ReferenceNumber").ToString(), "'", "''") & _
                        "' AND CreditAccount='" & Replace(dr("CreditAccount").ToString(), "'", "''") & _
                        "' AND DebitAccount='" & Replace(dr("DebitAccount").ToString(), "'", "''") & "'"
                    blnAlreadyHasStatus = False
                    ' As with invoices, a single Successful detail row marks the whole receipt as
                    ' already exported.
                    For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select(strFilter)
                        If Nz(drDetail("ExportStatus")) = "Successful" Then
                            blnAlreadyHasStatus = True
                        End If
                    Next
                    ' Yes sends the receipt again. No skips it, and the skipped receipt still
                    ' counts in the total.
                    If blnAlreadyHasStatus AndAlso MsgBoxResult.Yes = MsgBox("Receipt " & dr("ReferenceNumber") & " for " & dr("CreditAccount") & "/" & dr("DebitAccount") & " appears to have been exported already. Do you want to export it again?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) Then
                        blnAlreadyHasStatus = False
                    End If
                    If Not blnAlreadyHasStatus Then
                        'Send new receipt
                        drCustomer = dsInvoiceExport.Tables("BillToContacts").Select("ContactID=" & dr("BillToContactID"))(0)
                        ' If the filter matches no detail rows, the receipt is still sent with an
                        ' empty array and counted as exported, but no status is written for it.
                        SendMessage_QuickbooksXML_InvoiceReceipt(sw, strSessionTicket, objRP, dr, drCustomer, _
                            dsInvoiceExport.Tables("InvoiceExportDetails").Select(strFilter))
                        'Successful
                        For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select(strFilter)
                            objInvoices.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drDetail("InvoiceExportID")), CInt(drDetail("InvoiceExportDetailID")), "Successful", pobjUser.UserName)
                        Next
                        intExportedCounter += 1
                    End If
                Catch ex As Exception
                    'Fail
                    coErrors.Add("Receipt " & dr("ReferenceNumber") & " for " & dr("CreditAccount") & "/" & dr("DebitAccount") & ": " & ex.Message)
                    ' The error text replaces the status on every matching detail row; if no rows
                    ' match, the failure shows only in the final message.
                    For Each drDetail In dsInvoiceExport.Tables("InvoiceExportDetails").Select(strFilter)
                        objInvoices.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drDetail("InvoiceExportID")), CInt(drDetail("InvoiceExportDetailID")), ex.Message, pobjUser.UserName)
                    Next
                End Try
            Next

            If coErrors.Count > 0 Then
                strErrorMessages = ""
                For Each strMessage In coErrors
                    strErrorMessages = strErrorMessages & strMessage & vbNewLine
                Next
                ' With eight receipts and one failure, this reads "7 of 8 bill payments were
                ' exported successfully" plus one error line.
                strErrorMessages = "Errors occured while exporting these invoice receipts to QuickBooks. " & intExportedCounter & " of " & intTotalCounter & " bill payments were exported successfully.  The following errors occured:" & vbNewLine & strErrorMessages
                Throw New Exception(strErrorMessages)
            End If
            If Not mbSupressMessages Then
                MsgBox(intExportedCounter & " invoice receipts were successfully exported.  There were no errors.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If

            ' As in the invoice export, Finally closes the writer again and swallows any error.
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            Throw ex
        Finally
            Try
                sw.Close()
            Catch ex As Exception
            End Try
            sw = Nothing
            If Not dsInvoiceExport Is Nothing Then
                dsInvoiceExport.Dispose()
            End If
            dsInvoiceExport = Nothing
            dr = Nothing
            Try
                ' Same teardown as the invoice export: the session is ended only if a ticket was
                ' issued, then the connection is closed, and any error is ignored.
                If Not objRP Is Nothing Then
                    If strSessionTicket <> "" Then
                        objRP.EndSession(strSessionTicket)
                    End If
                    objRP.CloseConnection()
                End If
            Catch ex As Exception
            End Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' strOrigTitle is assigned at the start of the Try, so the title put back here is the
            ' one the form had before the run.
            Me.Text = strOrigTitle
        End Try
    End Sub
End Class
