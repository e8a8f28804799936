' Builds a comma-delimited, fully quoted import file of receivable invoices for one invoice export
' batch. It fetches a seven-table DataSet from the remote invoice service and writes four sections
' in order: account definitions, customer records, transaction column headers, and one
' TRNS/SPL/ENDTRNS block per invoice and account pair. Each section starts with a "!" header row,
' and every data row below it must supply the same number of columns. With Option Compare Text,
' string "=" tests such as the empty-code checks below ignore case.
Option Compare Text
Imports BridaLin.ClientObjects
Imports System.Runtime.InteropServices

Partial Public Class frmInvoiceExport
        Inherits frmTFBase

    ''' <summary>
    ''' Writes the whole export to strOutputFileName in one pass and returns nothing. Any failure is
    ''' passed to the caller after the Finally block has closed the writer, so a partly written file
    ''' can remain on disk.
    ''' </summary>
    Private Sub CreateFile_QuickbooksIIF_ARInvoices(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
        Dim oCurrentFile As System.IO.StreamWriter
        Dim strCSV As String
        Dim ds As DataSet
        Dim dr As DataRow, drInvoice As DataRow
        ' Every field is wrapped in the qualifier. Only the split memo doubles embedded quote
        ' characters; other text fields are written as they come.
        Const strDelimiter = ","
        Const strStringQualifier = """"

        Dim strInvoiceDate As String
        Dim decInvoiceAmount As Decimal
        Dim intBillToContactID As Integer
        Dim strCustomerExportCode As String
        Dim strInvoiceNumber As String
        Try

            ' This StreamWriter constructor creates the file or overwrites an existing one. If it
            ' throws, oCurrentFile stays Nothing, and the Finally block checks for that.
            oCurrentFile = New System.IO.StreamWriter(strOutputFileName)

            ' The service returns the tables by position, not by name. The renaming below depends
            ' on that fixed order, and a result with fewer than seven tables throws when the
            ' missing index is reached.
            ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)
            ' Assign the table names.
            With ds
                ' These names are what every later Tables(...) lookup and Select filter uses, so
                ' they must match the positional order exactly.
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "InvoiceCreditDebits"
                .Tables(5).TableName = "BillToContacts"
                .Tables(6).TableName = "Invoices"
            End With


            ' Write the account listing.
            strCSV = strStringQualifier & "!ACCNT" & strStringQualifier & strDelimiter
            ' The !ACCNT header declares six columns. Each ACCNT row below fills all six, leaving
            ' DESC, ACCNUM and EXTRA as empty quoted fields.
            strCSV = strCSV & strStringQualifier & "NAME" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "ACCNTTYPE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "DESC" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "ACCNUM" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "EXTRA" & strStringQualifier

            oCurrentFile.WriteLine(strCSV)

            ' Debit accounts are declared with type "AR" and credit accounts with type "INC". No
            ' de-duplication is done, so a name present in both tables is written twice.
            For Each dr In ds.Tables("DebitAccounts").Rows
                strCSV = strStringQualifier & "ACCNT" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & dr("DebitAccount") & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & "AR" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier

                oCurrentFile.WriteLine(strCSV)

            Next dr

            ' One ACCNT row is written per CreditAccounts row, typed "INC".
            For Each dr In ds.Tables("CreditAccounts").Rows
                strCSV = strStringQualifier & "ACCNT" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & dr("CreditAccount") & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & "INC" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier

                oCurrentFile.WriteLine(strCSV)

            Next dr


            ' Write the Customer Header line.
            strCSV = strStringQualifier & "!CUST" & strStringQualifier & strDelimiter
            ' The !CUST header declares fourteen columns: the customer key, COMPANYNAME, six BADDR
            ' lines, two phones, fax, terms, TAXABLE and TAXID.
            strCSV = strCSV & strStringQualifier & "NAME" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "COMPANYNAME" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR1" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR2" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR3" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR4" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR5" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "BADDR6" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "PHONE1" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "PHONE2" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "FAXNUM" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TERMS" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TAXABLE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TAXID" & strStringQualifier

            oCurrentFile.WriteLine(strCSV)

            ' One CUST row is written per bill-to contact. The key chosen here must match the NAME
            ' that the transaction rows use further down.
            For Each dr In ds.Tables("BillToContacts").Rows
                strCSV = strStringQualifier & "CUST" & strStringQualifier & strDelimiter
                ' ExportContactCode takes priority as the customer key, and ContactCode is used
                ' only when it is empty. The same rule is repeated for each transaction so both
                ' sections agree.
                If Nz(dr("ExportContactCode")) = "" Then
                    strCSV = strCSV & strStringQualifier & dr("ContactCode") & strStringQualifier & strDelimiter
                Else
                    strCSV = strCSV & strStringQualifier & dr("ExportContactCode") & strStringQualifier & strDelimiter
                End If
                ' A true BillingAddressIsPhysical takes the physical contact fields, and anything
                ' else takes the billing fields. Either way, the name lands in COMPANYNAME, the
                ' street in BADDR1, BADDR2 is left blank, and city, state, zip and country fill
                ' BADDR3 to BADDR6.
                If Nz(dr("BillingAddressIsPhysical"), True) Then
                    'Name
                    strCSV = strCSV & strStringQualifier & dr("ContactName") & strStringQualifier & strDelimiter
                    'Company Name
                    strCSV = strCSV & strStringQualifier & Replace(Nz(dr("ContactStreet")), vbCrLf, " ") & strStringQualifier & strDelimiter
                    'BADDR2
                    strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                    'BADDR3
                    strCSV = strCSV & strStringQualifier & dr("ContactCity") & strStringQualifier & strDelimiter
                    'BADDR4
                    strCSV = strCSV & strStringQualifier & dr("ContactState") & strStringQualifier & strDelimiter
                    'BADDR5
                    strCSV = strCSV & strStringQualifier & dr("ContactZip") & strStringQualifier & strDelimiter
                    'BADDR6
                    strCSV = strCSV & strStringQualifier & dr("ContactCountry") & strStringQualifier & strDelimiter
                    'Phones/fax
                    strCSV = strCSV & strStringQualifier & dr("ContactPhone") & strStringQualifier & strDelimiter
                    ' The WATTS number fills PHONE2 and the fax number fills FAXNUM, matching the
                    ' header order.
                    strCSV = strCSV & strStringQualifier & dr("ContactWATTS") & strStringQualifier & strDelimiter
                    strCSV = strCSV & strStringQualifier & dr("ContactFax") & strStringQualifier & strDelimiter
                Else
                    'Name
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingName") & strStringQualifier & strDelimiter
                    'Company Name
                    strCSV = strCSV & strStringQualifier & Replace(Nz(dr("ContactBillingStreet")), vbCrLf, " ") & strStringQualifier & strDelimiter
                    'BADDR2
                    strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                    'BADDR3
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingCity") & strStringQualifier & strDelimiter
                    'BADDR4
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingState") & strStringQualifier & strDelimiter
                    'BADDR5
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingZip") & strStringQualifier & strDelimiter
                    'BADDR6
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingCountry") & strStringQualifier & strDelimiter
                    'Phones/fax
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingPhone") & strStringQualifier & strDelimiter
                    ' In the billing branch, the phone, WATTS and fax fields fill the same three
                    ' columns as the physical branch.
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingWATTS") & strStringQualifier & strDelimiter
                    strCSV = strCSV & strStringQualifier & dr("ContactBillingFax") & strStringQualifier & strDelimiter
                End If

                ' The TERMS text comes from clsDataFunctions.GetPaymentTermsString, built from the
                ' terms code, description and day count. TAXABLE is always "N", and TAXID closes
                ' the row with no trailing delimiter.
                strCSV = strCSV & strStringQualifier & clsDataFunctions.GetPaymentTermsString(Nz(dr("PaymentTerms"), 0), Nz(dr("PaymentTermsDescription")), Nz(dr("NumberOfDays"), 0)) & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & "N" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & dr("TaxIDNumber") & strStringQualifier

                oCurrentFile.WriteLine(strCSV)

            Next dr

            'Write the Invoice Header line.
            strCSV = strStringQualifier & "!TRNS" & strStringQualifier & strDelimiter
            ' The !TRNS header declares ten columns. Every TRNS row below fills them with TRNSID
            ' and MEMO left empty.
            strCSV = strCSV & strStringQualifier & "TRNSID" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TRNSTYPE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "DATE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "ACCNT" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "NAME" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "AMOUNT" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "DOCNUM" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TAXABLE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "NAMEISTAXABLE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "MEMO" & strStringQualifier


            oCurrentFile.WriteLine(strCSV)

            'Write the Invoice Detail Header line.
            strCSV = strStringQualifier & "!SPL" & strStringQualifier & strDelimiter
            ' The !SPL header also declares ten columns, with PRICE in place of NAMEISTAXABLE.
            strCSV = strCSV & strStringQualifier & "SPLID" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TRNSTYPE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "DATE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "ACCNT" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "NAME" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "AMOUNT" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "PRICE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "DOCNUM" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "TAXABLE" & strStringQualifier & strDelimiter
            strCSV = strCSV & strStringQualifier & "MEMO" & strStringQualifier

            oCurrentFile.WriteLine(strCSV)

            'Write the Invoice Transaction End Line.
            strCSV = strStringQualifier & "!ENDTRNS" & strStringQualifier
            ' All three transaction headers are written once, before any transaction data, so that
            ' every block below follows the declared layout.
            oCurrentFile.WriteLine(strCSV)

            ' Each InvoiceCreditDebits row becomes its own transaction. An invoice whose details
            ' span two account pairs produces two blocks that share the same DOCNUM.
            For Each dr In ds.Tables("InvoiceCreditDebits").Rows
                ''Write the Invoice Header
                strCSV = strStringQualifier & "TRNS" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & "INVOICE" & strStringQualifier & strDelimiter
                ' The first matching invoice is taken. If no Invoices row matches, indexing the
                ' empty array throws, and the export stops.
                drInvoice = ds.Tables("Invoices").Select("InvoiceID=" & dr("InvoiceID"))(0)
                ' The short date format follows the current regional settings, so the DATE text
                ' can differ between machines.
                strInvoiceDate = FormatDateTime(CType(drInvoice("InvoiceDate"), Date), vbShortDate)
                strInvoiceNumber = CType(drInvoice("InvoiceNumber"), String)
                intBillToContactID = CType(drInvoice("BillToContactID"), Integer)
                strCSV = strCSV & strStringQualifier & strInvoiceDate & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & dr("DebitAccount") & strStringQualifier & strDelimiter
                ' drInvoice is reused to hold the bill-to contact row. The contact must be present
                ' in BillToContacts, or this lookup throws in the same way.
                drInvoice = ds.Tables("BillToContacts").Select("ContactID=" & intBillToContactID)(0)
                If Nz(drInvoice("ExportContactCode")) = "" Then
                    strCustomerExportCode = CType(drInvoice("ContactCode"), String)
                Else
                    strCustomerExportCode = CType(drInvoice("ExportContactCode"), String)
                End If
                strCSV = strCSV & strStringQualifier & strCustomerExportCode & strStringQualifier & strDelimiter
                ' The header amount is the sum of the matching detail rows. For example, details
                ' of 100 and 25.50 give a TRNS amount of 125.50, and the splits below write -100
                ' and -25.50, so the block nets to zero.
                decInvoiceAmount = 0
                ' Single quotes in account names are doubled so they stay inside the quoted
                ' literals of the filter expression. InvoiceID is inserted unquoted as a number.
                For Each drInvoice In ds.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID") & " AND DebitAccount='" & Replace(dr("DebitAccount").ToString(), "'", "''") & "' AND CreditAccount='" & Replace(dr("CreditAccount").ToString(), "'", "''") & "'")
                    decInvoiceAmount = decInvoiceAmount + drInvoice("Amount")
                Next

                ' The decimal is turned into text with the current culture, so a comma separator
                ' is possible. The surrounding qualifiers keep it as one field.
                strCSV = strCSV & strStringQualifier & decInvoiceAmount & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strInvoiceNumber & strStringQualifier & strDelimiter
                ' TAXABLE and NAMEISTAXABLE are both "N", and MEMO is left empty.
                strCSV = strCSV & strStringQualifier & "N" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & "N" & strStringQualifier & strDelimiter
                strCSV = strCSV & strStringQualifier & strStringQualifier

                oCurrentFile.WriteLine(strCSV)

                ' The same filter runs again so the splits cover exactly the rows summed for the
                ' header amount. A change to one filter must be matched in the other.
                For Each drInvoice In ds.Tables("InvoiceExportDetails").Select("InvoiceID=" & dr("InvoiceID") & " AND DebitAccount='" & Replace(dr("DebitAccount").ToString(), "'", "''") & "' AND CreditAccount='" & Replace(dr("CreditAccount").ToString(), "'", "''") & "'")
                    strCSV = strStringQualifier & "SPL" & strStringQualifier & strDelimiter
                    ' SPLID carries the detail row's own ID, and NAME is left blank on splits.
                    strCSV = strCSV & strStringQualifier & drInvoice("InvoiceExportDetailID") & strStringQualifier & strDelimiter
                    strCSV = strCSV & strStringQualifier & "INVOICE" & strStringQualifier & strDelimiter
                    'Write out the Invoice Date
                    strCSV = strCSV & strStringQualifier & strInvoiceDate & strStringQualifier & strDelimiter

                    'write out the ACCNT
                    strCSV = strCSV & strStringQualifier & drInvoice("CreditAccount") & strStringQualifier & strDelimiter

                    'write out the NAME
                    strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter

                    'Write out the Amount
                    strCSV = strCSV & strStringQualifier & -1 * drInvoice("Amount") & strStringQualifier & strDelimiter
                    ' PRICE repeats the negated amount written to AMOUNT just above. The negation
                    ' offsets the positive amount on the transaction line.
                    strCSV = strCSV & strStringQualifier & -1 * drInvoice("Amount") & strStringQualifier & strDelimiter
                    'Write Out the Document Number
                    strCSV = strCSV & strStringQualifier & strStringQualifier & strDelimiter
                    'Write Are you Taxable
                    strCSV = strCSV & strStringQualifier & "N" & strStringQualifier & strDelimiter

                    ' Embedded quotes are doubled, then CRLF, lone CR and lone LF each become a
                    ' space, keeping the memo on one physical line. Replacing CRLF first turns
                    ' each pair into a single space rather than two.
                    strCSV = strCSV & strStringQualifier & Replace(Replace(Replace(Replace(Nz(drInvoice("MemoText")), strStringQualifier, strStringQualifier & strStringQualifier), vbCrLf, " "), vbCr, " "), vbLf, " ") & strStringQualifier

                    oCurrentFile.WriteLine(strCSV)

                Next    ' drInvoice

                ' ENDTRNS closes every block, even one whose filter matched no detail rows.
                strCSV = strStringQualifier & "ENDTRNS" & strStringQualifier
                oCurrentFile.WriteLine(strCSV)
            Next

            ' Flush is reached only when every row was written; the Finally block always closes the file.
            oCurrentFile.Flush()
            ' Closing here releases the file on success. The Close in Finally then runs again on
            ' an already closed writer, which has no further effect.
            oCurrentFile.Close()
        Catch ex As Exception
            ' The exception goes to the caller. Because it is rethrown as ex, its stack trace
            ' starts at this method.
            Throw ex
        Finally

            ' This runs on success and failure alike, so the file handle is released even when a
            ' lookup throws partway through.
            If Not oCurrentFile Is Nothing Then oCurrentFile.Close()
            oCurrentFile = Nothing

            ' The DataSet is disposed only if the service call returned one.
            If Not ds Is Nothing Then ds.Dispose()
            ds = Nothing

            dr = Nothing

        End Try
    End Sub

End Class
