' Exports the A/R receipts of one invoice export as a comma-delimited QuickBooks IIF file, with
' every field wrapped in double quotes. It fetches a seven-table DataSet from the remote invoices
' service and names the tables by position. It then writes four blocks in order: an account list,
' a customer list, the TRNS/SPL/ENDTRNS header block, and one transaction per CheckCreditDebits
' row. Each transaction's amount and memo come from the InvoiceExportDetails rows that share its
' reference number, debit account and credit account.
Option Compare Text

Imports BridaLin.ClientObjects
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.IO
Imports GrapeCity.ActiveReports.Export.Excel
Imports GrapeCity.ActiveReports.Export.Html
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Export.Word
Imports GrapeCity.ActiveReports.Export.Image

Partial Public Class frmInvoiceExport
    Inherits frmTFBase

#Region "Create Quickbooks Files"


    ''' <summary>
    ''' Builds the whole file in one pass through a single StreamWriter. It expects the server to
    ''' return at least seven tables in the fixed order named below. Any failure is rethrown to the
    ''' caller, and the Finally block still closes the writer and disposes the DataSet.
    ''' </summary>
    Private Sub CreateFile_QuickbooksIIF_ARReceipts(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)

        Dim swFile As System.IO.StreamWriter = Nothing
        Dim strText As String
        Dim strDelimiter As String
        Dim strQualifier As String
        Dim dsData As DataSet = Nothing
        Dim drRow As DataRow
        Dim drRowContact As DataRow

        Try
            ' The delimiter and qualifier are held in variables so every row builder below shares
            ' the same quoting.
            strDelimiter = ","
            strQualifier = """"

            ' Opening the writer creates or overwrites the output file before any data is fetched,
            ' so a later failure can leave a partial or empty file behind.
            swFile = New System.IO.StreamWriter(strOutputFileName)

            ' The remote call returns unnamed tables, so the naming block that follows is what
            ' lets the rest of the method address them by name.
            dsData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)
            With dsData
                ' Names are assigned purely by index. If the server returns fewer than seven
                ' tables, this block raises before any row is written.
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "CheckCreditDebits"
                .Tables(5).TableName = "BillToContacts"
                .Tables(6).TableName = "Invoices"
            End With
            'write A/R Accounts
            strText = strQualifier & "!ACCNT" & strQualifier & strDelimiter
            ' The six header columns here fix the column count that every ACCNT row below must
            ' match.
            strText = strText & strQualifier & "NAME" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ACCNTTYPE" & strQualifier & strDelimiter
            strText = strText & strQualifier & "DESC" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ACCNUM" & strQualifier & strDelimiter
            strText = strText & strQualifier & "EXTRA" & strQualifier
            swFile.WriteLine(strText)
            ' Each debit account becomes an account row of type AR. DESC, ACCNUM and EXTRA are
            ' left as empty quoted fields so the row keeps all six columns.
            For Each drRow In dsData.Tables("DebitAccounts").Rows
                strText = strQualifier & "ACCNT" & strQualifier & strDelimiter
                strText = strText & strQualifier & drRow.Item("DebitAccount") & strQualifier & strDelimiter
                strText = strText & strQualifier & "AR" & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier
                swFile.WriteLine(strText)
            Next

            'write Credit Accounts
            For Each drRow In dsData.Tables("CreditAccounts").Rows
                ' Credit accounts reuse the same !ACCNT header and are typed BANK. They are the
                ' accounts that TRNS lines later name in their ACCNT column.
                strText = strQualifier & "ACCNT" & strQualifier & strDelimiter
                strText = strText & strQualifier & drRow.Item("CreditAccount") & strQualifier & strDelimiter
                strText = strText & strQualifier & "BANK" & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier
                swFile.WriteLine(strText)
            Next

            'write customers as contacts
            strText = strQualifier & "!CUST" & strQualifier & strDelimiter
            ' The order of these fourteen columns is the mapping the CUST rows follow field by
            ' field.
            strText = strText & strQualifier & "NAME" & strQualifier & strDelimiter
            strText = strText & strQualifier & "COMPANYNAME" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR1" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR2" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR3" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR4" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR5" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ADDR6" & strQualifier & strDelimiter
            strText = strText & strQualifier & "PHONE1" & strQualifier & strDelimiter
            strText = strText & strQualifier & "PHONE2" & strQualifier & strDelimiter
            strText = strText & strQualifier & "FAXNUM" & strQualifier & strDelimiter
            strText = strText & strQualifier & "TERMS" & strQualifier & strDelimiter
            strText = strText & strQualifier & "TAXID" & strQualifier
            swFile.WriteLine(strText)
            For Each drRow In dsData.Tables("BillToContacts").Rows
                strText = strQualifier & "CUST" & strQualifier & strDelimiter

                ' When ExportContactCode comes back empty through Nz, ContactCode is used as the
                ' customer NAME. The same choice is repeated for transactions so that each
                ' payment's NAME matches a customer row.
                If (Nz(drRow.Item("ExportContactCode")) = "") Then
                    strText = strText & strQualifier & drRow.Item("ContactCode") & strQualifier & strDelimiter
                Else
                    strText = strText & strQualifier & drRow.Item("ExportContactCode") & strQualifier & strDelimiter
                End If


                ' A row is treated as physical-address when Nz returns the True fallback. In that
                ' case the contact fields fill the address columns, otherwise the billing fields
                ' do.
                If Nz(drRow.Item("BillingAddressIsPhysical"), True) Then
                    strText = strText & strQualifier & drRow.Item("ContactName") & strQualifier & strDelimiter
                    ' The columns map as follows: contact name to COMPANYNAME, street to ADDR1, an
                    ' empty ADDR2, then city, state, zip and country to ADDR3 through ADDR6, phone
                    ' to PHONE1, WATTS to PHONE2, and fax to FAXNUM.
                    strText = strText & strQualifier & drRow.Item("ContactStreet") & strQualifier & strDelimiter
                    strText = strText & strQualifier & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactCity") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactState") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactZip") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactCountry") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactPhone") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactWATTS") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactFax") & strQualifier & strDelimiter
                Else
                    strText = strText & strQualifier & drRow.Item("ContactBillingName") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingStreet") & strQualifier & strDelimiter
                    strText = strText & strQualifier & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingCity") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingState") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingZip") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingCountry") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingPhone") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingWATTS") & strQualifier & strDelimiter
                    strText = strText & strQualifier & drRow.Item("ContactBillingFax") & strQualifier & strDelimiter
                End If

                ' The TERMS text is built by clsDataFunctions.GetPaymentTermsString from the terms
                ' code, its description and the day count. Zero is passed as the fallback for the
                ' two numeric arguments.
                strText = strText & strQualifier & clsDataFunctions.GetPaymentTermsString(Nz(drRow.Item("PaymentTerms"), 0), Nz(drRow.Item("PaymentTermsDescription")), Nz(drRow.Item("NumberOfDays"), 0)) & strQualifier & strDelimiter

                strText = strText & strQualifier & drRow.Item("TaxIDNumber") & strQualifier
                swFile.WriteLine(strText)
            Next

            'write header
            strText = strQualifier & "!TRNS" & strQualifier & strDelimiter
            ' The !TRNS, !SPL and !ENDTRNS header lines must come before any transaction rows.
            ' They declare the columns that the TRNS and SPL lines below fill in the same order.
            strText = strText & strQualifier & "TRNSID" & strQualifier & strDelimiter
            strText = strText & strQualifier & "TRNSTYPE" & strQualifier & strDelimiter
            strText = strText & strQualifier & "DATE" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ACCNT" & strQualifier & strDelimiter
            strText = strText & strQualifier & "NAME" & strQualifier & strDelimiter
            strText = strText & strQualifier & "AMOUNT" & strQualifier & strDelimiter
            strText = strText & strQualifier & "DOCNUM" & strQualifier & strDelimiter
            strText = strText & strQualifier & "MEMO" & strQualifier
            swFile.WriteLine(strText)
            strText = strQualifier & "!SPL" & strQualifier & strDelimiter
            strText = strText & strQualifier & "SPLID" & strQualifier & strDelimiter
            strText = strText & strQualifier & "TRNSTYPE" & strQualifier & strDelimiter
            strText = strText & strQualifier & "DATE" & strQualifier & strDelimiter
            strText = strText & strQualifier & "ACCNT" & strQualifier & strDelimiter
            strText = strText & strQualifier & "NAME" & strQualifier & strDelimiter
            strText = strText & strQualifier & "AMOUNT" & strQualifier & strDelimiter
            strText = strText & strQualifier & "DOCNUM" & strQualifier & strDelimiter
            strText = strText & strQualifier & "MEMO" & strQualifier
            swFile.WriteLine(strText)
            strText = strQualifier & "!ENDTRNS" & strQualifier
            swFile.WriteLine(strText)

            'write records
            Dim decInvtotal As Decimal
            Dim intContactID As Integer
            Dim strDate As String
            Dim strDocNum As String
            Dim strContactCode As String
            ' Each receipt row yields exactly three lines: one TRNS, one SPL and one ENDTRNS.
            For Each drRow In dsData.Tables("CheckCreditDebits").Rows
                strText = strQualifier & "TRNS" & strQualifier & strDelimiter
                ' TRNSID is written empty on every transaction line.
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & "PAYMENT" & strQualifier & strDelimiter
                strDocNum = drRow.Item("ReferenceNumber")
                intContactID = drRow.Item("BillToContactID")
                ' FormatDateTime with ShortDate follows the machine's regional short-date format,
                ' so the date text depends on where the export runs.
                strDate = FormatDateTime(CDate(drRow.Item("ReceiptDate")), DateFormat.ShortDate)
                strText = strText & strQualifier & strDate & strQualifier & strDelimiter
                ' The receipt's credit account goes into the TRNS ACCNT column, naming one of the
                ' BANK accounts written earlier.
                strText = strText & strQualifier & drRow.Item("CreditAccount") & strQualifier & strDelimiter
                Try
                    ' Select returns an empty array when no contact matches, and indexing it
                    ' raises an error. For example, a BillToContactID of 42 that is absent from
                    ' BillToContacts ends the export with the descriptive message below.
                    drRowContact = dsData.Tables("BillToContacts").Select("ContactID=" & intContactID)(0)
                Catch ex As Exception
                    Throw New Exception("Bill to contact id " & intContactID.ToString & " for an A/R receipt does not match the bill to on the A/R invoice.")
                End Try

                If (Nz(drRowContact.Item("ExportContactCode")) = "") Then
                    strContactCode = drRowContact.Item("ContactCode")
                Else
                    strContactCode = drRowContact.Item("ExportContactCode")
                End If

                strText = strText & strQualifier & strContactCode & strQualifier & strDelimiter

                decInvtotal = 0
                ' Single quotes are doubled for the DataTable filter literal, so a reference of
                ' O'Neil is matched as 'O''Neil'. All three keys must match. With no matching
                ' detail rows the total stays 0.
                For Each drRowDetails As DataRow In dsData.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & Replace(drRow.Item("ReferenceNumber").ToString, "'", "''") & "' AND DebitAccount='" & Replace(drRow.Item("DebitAccount").ToString, "'", "''") & "' AND CreditAccount='" & Replace(drRow.Item("CreditAccount").ToString, "'", "''") & "'")
                    decInvtotal += drRowDetails.Item("Amount")
                Next
                ' The decimal is concatenated using its culture-dependent text form.
                strText = strText & strQualifier & decInvtotal & strQualifier & strDelimiter
                strText = strText & strQualifier & strDocNum & strQualifier & strDelimiter
                strText = strText & strQualifier & strQualifier
                swFile.WriteLine(strText)
                Dim strMemo As String = ""
                ' The same three-key filter is run again to join the detail memos with ", ". For
                ' example, memos "Deposit" and "Balance" become "Deposit, Balance".
                For Each drRowDetails As DataRow In dsData.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & Replace(drRow.Item("ReferenceNumber").ToString, "'", "''") & "' AND DebitAccount='" & Replace(drRow.Item("DebitAccount").ToString, "'", "''") & "' AND CreditAccount='" & Replace(drRow.Item("CreditAccount").ToString, "'", "''") & "'")
                    If strMemo <> "" Then
                        strMemo = strMemo & ", " & drRowDetails.Item("MemoText")
                    Else
                        strMemo = drRowDetails.Item("MemoText")
                    End If
                Next
                'write debits
                strText = strQualifier & "SPL" & strQualifier & strDelimiter
                ' The split line posts to the debit account with the negated total, so the
                ' transaction balances. For example, details of 100 and 50 give 150 on TRNS and
                ' -150 on SPL.
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & "PAYMENT" & strQualifier & strDelimiter
                strText = strText & strQualifier & strDate & strQualifier & strDelimiter
                strText = strText & strQualifier & drRow.Item("DebitAccount") & strQualifier & strDelimiter
                ' The NAME column is left empty on the split; only the TRNS line carries the
                ' customer.
                strText = strText & strQualifier & strQualifier & strDelimiter
                strText = strText & strQualifier & decInvtotal * -1 & strQualifier & strDelimiter
                strText = strText & strQualifier & strDocNum & strQualifier & strDelimiter
                ' Embedded quotes in the memo are doubled so the qualified field stays intact. For
                ' example, 5" pipe is written as 5"" pipe.
                strText = strText & strQualifier & Replace(strMemo, strQualifier, strQualifier & strQualifier) & strQualifier
                swFile.WriteLine(strText)

                ' ENDTRNS closes the current TRNS/SPL group before the next receipt starts a new
                ' one.
                strText = strQualifier & "ENDTRNS" & strQualifier
                swFile.WriteLine(strText)
            Next
            ' Flushing and closing here completes the file on success. The later Close in Finally
            ' is wrapped in a Try that ignores any error.
            swFile.Flush()
            swFile.Close()
        Catch ex As Exception
            Throw ex
        Finally
            Try
                ' This Close matters on the failure path, where it releases the file handle after
                ' a partial write.
                If swFile IsNot Nothing Then swFile.Close()
            Catch
            End Try
            swFile = Nothing
            ' The DataSet is disposed whether the export succeeded or failed.
            If dsData IsNot Nothing Then dsData.Dispose()
            dsData = Nothing
            drRow = Nothing
        End Try
    End Sub


#End Region


End Class
