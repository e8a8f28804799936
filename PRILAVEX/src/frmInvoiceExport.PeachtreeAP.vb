' Builds comma-separated accounts-payable import files from one invoice export fetched through the
' remoted IInvoices service. One method writes invoice distribution lines and a vendor list; the
' other writes check payment lines. Each method fetches the same multi-table DataSet and names its
' tables by position. It then writes a quoted header row and one quoted row for each
' InvoiceExportDetails record that matches a grouping row from the table at index 4, finding
' related invoice and contact rows with DataTable.Select filters. The Finally block closes any
' writer still open and disposes the DataSet, so a failure rethrows and leaves a partly written
' file on disk.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmInvoiceExport
	Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Writes two files from one export. The transactions file gets one row per
    ''' InvoiceExportDetails record, grouped under each InvoiceCreditDebits row (an invoice plus a
    ''' debit/credit account pair). The vendors file gets one row per AgentContacts record. Rows in
    ''' a group share their invoice's vendor, number and date, and are numbered 1 to n, with n
    ''' repeated on every row of the group.
    ''' </summary>
    Private Sub CreateFile_PeachtreeCSV_APInvoices(ByVal intInvoiceExportID As Integer, _
                                                   ByVal strOutputFileNameTransactions As String, _
                                                   ByVal strOutputFileNameVendors As String)

        Dim objOutputFileTransactions As System.IO.StreamWriter
        Dim dsInvoiceExport As DataSet
        Dim drIC As DataRow
        Dim drA As DataRow
        Dim strDelimiter As String
        Dim strQuote As String
        Dim strRecord As String
        Dim strInvoiceDate As String
        Dim strVendorID As String
        Dim strInvoiceNumber As String
        Dim intContactID As Integer
        Dim intNumberOfDistributions As Integer
        Dim intInvoiceExportDetailRowCount As Integer

        Try
            strDelimiter = ","
            strQuote = """"

            ' The DataSet is the only data source for both files; the payments method makes the
            ' same call, and the tables are told apart only by their index.
            dsInvoiceExport = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceExportFile(pRequestSettings,
                                                                                                                                          pobjUser.CompanyID,
                                                                                                                                          pobjUser.SubscriberID,
                                                                                                                                          intInvoiceExportID,
                                                                                                                                          pobjUser.UserName)

            With dsInvoiceExport
                ' Names are assigned by position, so the method needs at least seven tables in
                ' this order; a shorter set throws here, before any file is created. The tables at
                ' indexes 0, 2 and 3 are named but not read below.
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "InvoiceCreditDebits"
                .Tables(5).TableName = "AgentContacts"
                .Tables(6).TableName = "Invoices"
            End With

            ' Passing only a path creates the file or overwrites an existing one, and writes UTF-8
            ' text.
            objOutputFileTransactions = New System.IO.StreamWriter(strOutputFileNameTransactions)

            'Write the headers.
            strRecord = strQuote & "Vendor ID" & strQuote & strDelimiter
            ' The data rows written below must follow these twelve headers column for column.
            strRecord = strRecord & strQuote & "Invoice/CM #" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Date" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Date Due" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Accounts Payable Account" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Quantity" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Description" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "G/L Account" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Unit Price" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Amount" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Number Of Distributions" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Invoice/CM Distribution" & strQuote

            objOutputFileTransactions.WriteLine(strRecord)

            ' Each row here defines one group: an InvoiceID plus a DebitAccount and a
            ' CreditAccount. An invoice split across several account pairs appears once for each
            ' pair.
            For Each drIC In dsInvoiceExport.Tables("InvoiceCreditDebits").Rows

                'Get the parent record (Invoice).
                drA = dsInvoiceExport.Tables("Invoices").Select("InvoiceID=" & drIC.Item("InvoiceID"))(0)

                ' The invoice row was looked up by ID just above; if no invoice matched, indexing
                ' the empty Select result throws an IndexOutOfRangeException that ends the whole
                ' export. ShortDate uses the current culture's date format.
                strInvoiceDate = FormatDateTime(CDate(drA.Item("InvoiceDate")), DateFormat.ShortDate)
                ' Assigning the untyped item to a String compiles only because Option Strict is
                ' Off; the conversion happens at run time.
                strInvoiceNumber = drA.Item("InvoiceNumber")
                ' The invoice's BillAsContactID decides which contact, and so which vendor ID, the
                ' group's lines are filed under.
                intContactID = drA.Item("BillAsContactID")

                'Give the preference to the exported vendor ID.  If none, use the contact code.
                drA = dsInvoiceExport.Tables("AgentContacts").Select("ContactID=" & intContactID)(0)

                ' ExportContactCode wins when present. For example, a contact with ContactCode C01
                ' and ExportContactCode V100 is exported as V100, and one with an empty export
                ' code as C01.
                If Nz(drA.Item("ExportContactCode")) = "" Then

                    strVendorID = drA.Item("ContactCode")

                Else

                    strVendorID = drA.Item("ExportContactCode")

                End If

                ' Counts the rows the loop below will write, so every line of the group can carry
                ' the total. This filter must stay identical to the loop's, or the count and the
                ' written lines will disagree. Example: three detail rows for invoice 42 with the
                ' same account pair give a count of 3 and distribution numbers 1, 2 and 3.
                intInvoiceExportDetailRowCount = dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & _
                                                                                                      drIC.Item("InvoiceID") & _
                                                                                                      " AND DebitAccount='" & _
                                                                                                      drIC.Item("DebitAccount") & _
                                                                                                      "' AND CreditAccount='" & _
                                                                                                      drIC.Item("CreditAccount") & _
                                                                                                      "'").Length

                'Reset the distribution number.
                intNumberOfDistributions = 1

                'Now loop through the child records (InvoiceExportDetails).
                For Each drA In dsInvoiceExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & _
                                                                                      drIC.Item("InvoiceID") & _
                                                                                      " AND DebitAccount='" & _
                                                                                      drIC.Item("DebitAccount") & _
                                                                                      "' AND CreditAccount='" & _
                                                                                      drIC.Item("CreditAccount") & _
                                                                                      "'")

                    ' drA now holds a detail row. The vendor, invoice number and date were copied
                    ' into locals before drA was reused, which is why they are read from strings
                    ' here.
                    strRecord = strQuote & strVendorID & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & strInvoiceNumber & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & strInvoiceDate & strQuote & strDelimiter
                    ' Date Due is left empty.
                    strRecord = strRecord & strQuote & strQuote & strDelimiter
                    ' The group's credit account fills the Accounts Payable Account column, and
                    ' its debit account fills G/L Account three fields later.
                    strRecord = strRecord & strQuote & drIC.Item("CreditAccount") & strQuote & strDelimiter
                    ' Quantity is fixed at 1 and Unit Price equals Amount, so quantity times price
                    ' always equals the line amount.
                    strRecord = strRecord & strQuote & "1" & strQuote & strDelimiter
                    ' Embedded quotes are doubled so the memo stays one field: a memo of Pay "now"
                    ' is written as "Pay ""now""".
                    strRecord = strRecord & strQuote & Replace(Nz(drA.Item("MemoText")), strQuote, strQuote & strQuote) & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("DebitAccount") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drA.Item("Amount") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drA.Item("Amount") & strQuote & strDelimiter
                    ' Number Of Distributions is the group count taken above; Invoice/CM
                    ' Distribution is this row's 1-based position in the group.
                    strRecord = strRecord & strQuote & intInvoiceExportDetailRowCount & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & intNumberOfDistributions & strQuote & strDelimiter

                    objOutputFileTransactions.WriteLine(strRecord)

                    'Increment the distribution line.
                    intNumberOfDistributions = intNumberOfDistributions + 1

                Next drA

            Next drIC

            ' The transactions file is finished and closed before the same variable is pointed at
            ' the vendors file.
            objOutputFileTransactions.Flush()
            objOutputFileTransactions.Close()


            ' Reusing the variable lets the single Finally block close whichever file is open if a
            ' later step fails.
            objOutputFileTransactions = New System.IO.StreamWriter(strOutputFileNameVendors)

            'VENDOR FILE
            'Write the headers.
            strRecord = strQuote & "Vendor ID" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Vendor Name" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Inactive" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Address-Line One" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "City" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "State" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Zip" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Country" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Telephone 1" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Telephone 2" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Fax Number" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Tax ID Number" & strQuote

            objOutputFileTransactions.WriteLine(strRecord)

            ' Every AgentContacts row returned is written once, in table order, however many
            ' invoice lines refer to it. drIC is reused here as a contact row.
            For Each drIC In dsInvoiceExport.Tables("AgentContacts").Rows

                'Give the preference to the exported vendor ID.  If none, use the contact code.
                If Nz(drIC.Item("ExportContactCode")) = "" Then

                    strRecord = strQuote & drIC.Item("ContactCode") & strQuote & strDelimiter

                Else

                    strRecord = strQuote & drIC.Item("ExportContactCode") & strQuote & strDelimiter

                End If

                ' When the flag is true, the physical name and address fields are exported;
                ' otherwise the billing-prefixed ones are. Both branches write the same ten
                ' columns in the same order, so the row lines up with the header.
                If CBool(Nz(drIC.Item("BillingAddressIsPhysical"), True)) = True Then

                    strRecord = strRecord & strQuote & drIC.Item("ContactName") & strQuote & strDelimiter

                    'Inactive
                    strRecord = strRecord & strQuote & "FALSE" & strQuote & strDelimiter

                    ' Line breaks in the street are turned into spaces so a multi-line address
                    ' stays in one CSV record. A null street is written as empty.
                    strRecord = strRecord & strQuote & Replace(Nz(drIC.Item("ContactStreet")), vbCrLf, " ") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactCity") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactState") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactZip") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactCountry") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactPhone") & strQuote & strDelimiter
                    ' ContactWATTS fills the Telephone 2 column.
                    strRecord = strRecord & strQuote & drIC.Item("ContactWATTS") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactFax") & strQuote & strDelimiter

                Else

                    ' This branch uses ContactBillingName, so the vendor name can differ from
                    ' ContactName for the same contact.
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingName") & strQuote & strDelimiter

                    'Inactive
                    strRecord = strRecord & strQuote & "FALSE" & strQuote & strDelimiter

                    ' Same line-break and null handling as the physical street.
                    strRecord = strRecord & strQuote & Replace(Nz(drIC.Item("ContactBillingStreet")), vbCrLf, " ") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingCity") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingState") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingZip") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingCountry") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingPhone") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingWATTS") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drIC.Item("ContactBillingFax") & strQuote & strDelimiter

                End If

                ' Tax ID is the twelfth and last column and has no trailing delimiter, matching
                ' the header.
                strRecord = strRecord & strQuote & drIC.Item("TaxIDNumber") & strQuote

                objOutputFileTransactions.WriteLine(strRecord)

            Next drIC

            ' The vendors file is complete only after this close. Finally closes it again, which
            ' has no effect on a StreamWriter that is already closed.
            objOutputFileTransactions.Flush()
            objOutputFileTransactions.Close()

        Catch ex As Exception

            ' The error goes to the caller after Finally runs; nothing is handled here.
            Throw ex

        Finally

            ' On failure this closes the partly written file, which is left on disk. After success
            ' it repeats a close that has already happened.
            If Not objOutputFileTransactions Is Nothing Then objOutputFileTransactions.Close()
            objOutputFileTransactions = Nothing

            ' The DataSet is disposed whether both files were written or the export failed.
            If Not dsInvoiceExport Is Nothing Then dsInvoiceExport.Dispose()

            drIC = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Writes one payments file. Each CheckCreditDebits row (a check reference number plus a
    ''' debit/credit account pair) groups the InvoiceExportDetails rows with the same
    ''' ReferenceNumber and accounts. Each detail row becomes one line carrying the check's vendor,
    ''' number, date, total and line count.
    ''' </summary>
    Private Sub CreateFile_PeachtreeCSV_APPayments(ByVal intInvoiceExportID As Integer, _
                                                   ByVal strOutputFileNameTransactions As String)

        Dim objOutputFileTransactions As System.IO.StreamWriter
        Dim dsInvoiceExport As DataSet
        Dim drC As DataRow
        Dim drA As DataRow
        Dim strDelimiter As String
        Dim strQuote As String
        Dim strRecord As String
        Dim strPaymentDate As String
        Dim strVendorID As String
        Dim strCheckNumber As String
        Dim intContactID As Integer
        Dim decPaymentTotal As Decimal
        Dim intPaymentCount As Integer
        Dim intNumberOfDistributions As Integer

        Try
            strDelimiter = ","
            strQuote = """"

            ' This is the same service call as the invoice export. Here the table at index 4 holds
            ' check groups instead of invoice groups, and the Invoices table is named but not
            ' read.
            dsInvoiceExport = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceExportFile(pRequestSettings,
                                                                                                                                          pobjUser.CompanyID,
                                                                                                                                          pobjUser.SubscriberID,
                                                                                                                                          intInvoiceExportID,
                                                                                                                                          pobjUser.UserName)

            With dsInvoiceExport
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "CheckCreditDebits"
                .Tables(5).TableName = "AgentContacts"
                .Tables(6).TableName = "Invoices"
            End With

            ' Creates the file, or overwrites it if it exists.
            objOutputFileTransactions = New System.IO.StreamWriter(strOutputFileNameTransactions)

            'Write the headers.
            strRecord = strQuote & "Vendor ID" & strQuote & strDelimiter
            ' The data row below fills these twelve columns in this order.
            strRecord = strRecord & strQuote & "Check Number" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Date" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Memo" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Cash Account" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Total Paid on Invoice(s)" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Number of Distributions" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Invoice Paid" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Description" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "G/L Account" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Unit Price" & strQuote & strDelimiter
            strRecord = strRecord & strQuote & "Amount" & strQuote

            objOutputFileTransactions.WriteLine(strRecord)

            ' Each row defines a group keyed by ReferenceNumber, DebitAccount and CreditAccount,
            ' not by InvoiceID.
            For Each drC In dsInvoiceExport.Tables("CheckCreditDebits").Rows

                'Get the parent record.
                strCheckNumber = drC.Item("ReferenceNumber")
                ' The vendor comes from the check row's AgentContactID, not from an invoice's
                ' BillAsContactID.
                intContactID = drC.Item("AgentContactID")

                ' ShortDate uses the current culture's date format.
                strPaymentDate = FormatDateTime(CDate(drC.Item("PaymentDate")), DateFormat.ShortDate)

                'Give the preference to the exported vendor ID.  If none, use the contact code.
                If Nz(dsInvoiceExport.Tables("AgentContacts").Select("ContactID=" & intContactID)(0).Item("ExportContactCode")) = "" Then

                    strVendorID = dsInvoiceExport.Tables("AgentContacts").Select("ContactID=" & intContactID)(0).Item("ContactCode")

                Else

                    strVendorID = dsInvoiceExport.Tables("AgentContacts").Select("ContactID=" & intContactID)(0).Item("ExportContactCode")

                End If

                ' Reset for each check, so totals from one group never carry into the next.
                decPaymentTotal = 0
                intPaymentCount = 0

                'Now calculate the check total and payment count.
                For Each drA In dsInvoiceExport.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & _
                                                                                      drC.Item("ReferenceNumber") & _
                                                                                      "' AND DebitAccount='" & _
                                                                                      drC.Item("DebitAccount") & _
                                                                                      "' AND CreditAccount='" & _
                                                                                      drC.Item("CreditAccount") & _
                                                                                      "'")

                    ' Amount is added as an untyped item; the conversion to Decimal relies on
                    ' Option Strict being Off.
                    decPaymentTotal = decPaymentTotal + drA.Item("Amount")
                    intPaymentCount = intPaymentCount + 1

                Next drA

                'Reset the distribution counter.
                intNumberOfDistributions = 1

                'Now loop through the child records (InvoiceExportDetails).
                For Each drA In dsInvoiceExport.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & _
                                                                                      drC.Item("ReferenceNumber") & _
                                                                                      "' AND DebitAccount='" & _
                                                                                      drC.Item("DebitAccount") & _
                                                                                      "' AND CreditAccount='" & _
                                                                                      drC.Item("CreditAccount") & _
                                                                                      "'")

                    strRecord = strQuote & strVendorID & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & strCheckNumber & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & strPaymentDate & strQuote & strDelimiter
                    ' The memo text fills both the Memo and Invoice Paid columns, with quotes
                    ' doubled each time so the field stays intact.
                    strRecord = strRecord & strQuote & Replace(Nz(drA.Item("MemoText")), strQuote, strQuote & strQuote) & strQuote & strDelimiter
                    ' The check row's DebitAccount fills Cash Account, while G/L Account takes the
                    ' detail row's CreditAccount.
                    strRecord = strRecord & strQuote & drC.Item("DebitAccount") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & decPaymentTotal & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & intPaymentCount & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & Replace(Nz(drA.Item("MemoText")), strQuote, strQuote & strQuote) & strQuote & strDelimiter
                    ' Description is left empty.
                    strRecord = strRecord & strQuote & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drA.Item("CreditAccount") & strQuote & strDelimiter
                    ' Unit Price and Amount both carry this line's own amount; only Total Paid
                    ' reflects the whole check.
                    strRecord = strRecord & strQuote & drA.Item("Amount") & strQuote & strDelimiter
                    strRecord = strRecord & strQuote & drA.Item("Amount") & strQuote

                    objOutputFileTransactions.WriteLine(strRecord)

                    'Increment the distribution line.
                    intNumberOfDistributions = intNumberOfDistributions + 1

                Next drA

            Next drC

            ' The file is complete only after this close; Finally closes it again without effect.
            objOutputFileTransactions.Flush()
            objOutputFileTransactions.Close()

        Catch ex As Exception

            Throw ex

        Finally

            ' On failure this closes the partly written file, which is left on disk.
            If Not objOutputFileTransactions Is Nothing Then objOutputFileTransactions.Close()
            objOutputFileTransactions = Nothing

            If Not dsInvoiceExport Is Nothing Then dsInvoiceExport.Dispose()

            drC = Nothing

        End Try

    End Sub

End Class
