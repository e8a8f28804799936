Option Compare Text

Imports System.IO
Imports BridaLin.ClientObjects

Partial Public Class frmInvoiceExport
    Inherits frmTFBase

    ''' <summary>
    ''' Writes an IIF import file for one invoice export batch. Sections are written in order: AP
    ''' and COGS accounts, vendors, then one BILL transaction per invoice and account pair. The
    ''' order matters because bills reference the accounts and vendors by name.
    ''' </summary>
    Private Sub CreateFile_QuickbooksIIF_APInvoices(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
        Dim objOutputStreamWriter As StreamWriter = Nothing
        Dim strSeparatorChar As String
        Dim strQuotes As String
        Dim strOutputLine As String
        Dim dsExportInsert As DataSet = Nothing
        Dim drExportInsert As DataRow
        Dim drNewDetailRow As DataRow
        Dim intContactID As Integer
        Dim dblLineItemAmount As Decimal
        Dim strInvoiceDate As String
        Dim strReferenceNumber As String
        Dim strAgentCode As String

        Try

            ' *****************************************************************************************************************
            ' IMPORTANT NOTE: By default, QuickBooks' account codes are set to all numbers.  They must be changed to include
            ' a prefix (an alpha character) in order to be imported.
            ' *****************************************************************************************************************

            strSeparatorChar = ","
            ' Every field is written as quote, value, quote, joined by commas. Each data line must
            ' emit exactly as many fields as its "!" header line, even when a field is empty.
            strQuotes = ControlChars.Quote

            ' This constructor overwrites any existing file at this path rather than appending.
            objOutputStreamWriter = New StreamWriter(strOutputFileName)

            ' *****************************************************************************************************************
            ' Create an InvoiceExport Record
            ' ***************************************************************************************************************** 
            dsExportInsert = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)
            ' Tables are named by position, so CreateInvoiceExportFile must return its result sets
            ' in exactly this order. Every later lookup goes through these names.
            With dsExportInsert
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "InvoiceCreditDebits"
                .Tables(5).TableName = "AgentContacts"
                .Tables(6).TableName = "Invoices"
            End With

            ' *****************************************************************************************************************
            'DEFINE a credit account (AP) for each credit account listed in the credit accounts datatable
            ' *****************************************************************************************************************
            ' Per http://www.qbwebconnector.com/tutorial/accounts.html:
            ' declare the header... it should look like this:
            '
            '!ACCNT	NAME	ACCNTTYPE	DESC	ACCNUM	EXTRA
            ' THEN ADD THE DATA TO IT, one ACCNT line per account.
            '
            ' *****************************************************************************************************************

            ' EXAMPLE OUTPUT OF ACCOUNT DEFINITION RECORD:
            ' !ACCNT	NAME	ACCNTTYPE	DESC	ACCNUM	EXTRA
            ' ACCNT	CFF	Cost of Goods	IMPORT FEE	401	        (NOTE: ACCNUM ("401") is the number of the account within QuickBooks, NOT the account code in PRILAVEX.)

            strOutputLine = strQuotes & "!ACCNT" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "NAME" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ACCNTTYPE" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "DESC" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ACCNUM" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "EXTRA" & strQuotes
            objOutputStreamWriter.WriteLine(strOutputLine)
            ' An empty CreditAccounts table leaves only the header line; accounts used by bills
            ' below come from these two tables.
            For Each drExportInsert In dsExportInsert.Tables("CreditAccounts").Rows

                strOutputLine = strQuotes & "ACCNT" & strQuotes & strSeparatorChar
                strOutputLine &= strQuotes & drExportInsert("CreditAccount") & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & "AP" & strQuotes & strSeparatorChar
                ' DESC, ACCNUM and EXTRA are written empty so the line still has the six columns
                ' of the !ACCNT header.
                strOutputLine += strQuotes & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes

                objOutputStreamWriter.WriteLine(strOutputLine)

            Next drExportInsert

            ' *****************************************************************************************************************
            'DEFINE a debit account (COGS) for each debit account listed in the debit accounts datatable
            ' *****************************************************************************************************************

            For Each drExportInsert In dsExportInsert.Tables("DebitAccounts").Rows

                strOutputLine = strQuotes & "ACCNT" & strQuotes & strSeparatorChar
                strOutputLine &= strQuotes & drExportInsert("DebitAccount") & strQuotes & strSeparatorChar
                ' Debit accounts are declared as COGS; credit accounts above are declared as AP.
                strOutputLine += strQuotes & "COGS" & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes

                objOutputStreamWriter.WriteLine(strOutputLine)

            Next drExportInsert

            ' *****************************************************************************************************************
            '  DEFINE Agents (Vendors) in the dataset
            ' *****************************************************************************************************************
            ' Per http://www.qbwebconnector.com/tutorial/vendors.html:
            '
            ' -BE CAREFUL TO USE COMMAS WHERE NEEDED... FIELDS FILLED... AND COMMAS WHERE FIELDS ARENT FILLED.  FAILURE
            '  TO FOLLOW THIS WILL RESULT IN LOST DATA.-
            '
            ' *****************************************************************************************************************

            ' EXAMPLE OUTPUT OF AGENT DEFINITION RECORD:
            ' !VEND,NAME,COMPANYNAME,ADDR1,ADDR2,ADDR3,ADDR4,ADDR5,ADDR6,PHONE1,PHONE2,FAXNUM,TERMS,TAXID

            strOutputLine = strQuotes & "!VEND" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "NAME" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "COMPANYNAME" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR1" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR2" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR3" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR4" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR5" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ADDR6" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "PHONE1" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "PHONE2" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "FAXNUM" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "TERMS" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "TAXID" & strQuotes
            objOutputStreamWriter.WriteLine(strOutputLine)

            For Each drExportInsert In dsExportInsert.Tables("AgentContacts").Rows

                strOutputLine = strQuotes & "VEND" & strQuotes & strSeparatorChar

                ' The vendor NAME is ExportContactCode, falling back to ContactCode when it is
                ' null or empty. The bill lines repeat this choice to reference the vendor.
                If Nz(drExportInsert("ExportContactCode")) = "" Then
                    strOutputLine &= strQuotes & drExportInsert("ContactCode") & strQuotes & strSeparatorChar
                Else
                    strOutputLine &= strQuotes & drExportInsert("ExportContactCode") & strQuotes & strSeparatorChar
                End If

                ' A null BillingAddressIsPhysical counts as True, so the physical address is used
                ' unless the flag is explicitly False.
                If Nz(drExportInsert("BillingAddressIsPhysical"), True) Then
                    strOutputLine &= strQuotes & drExportInsert("ContactName") & strQuotes & strSeparatorChar
                    ' CR+LF pairs become spaces so a multi-line street stays on a single record
                    ' line.
                    strOutputLine += strQuotes & Replace(drExportInsert("ContactStreet").ToString(), ControlChars.CrLf, " ") & strQuotes & strSeparatorChar
                    ' ADDR2 is left empty, so city, state, zip and country land in ADDR3 through
                    ' ADDR6. The phone, WATTS and fax values follow as PHONE1, PHONE2 and FAXNUM.
                    strOutputLine += strQuotes & strQuotes & strSeparatorChar

                    strOutputLine &= strQuotes & drExportInsert("ContactCity") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactState") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactZip") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactCountry") & strQuotes & strSeparatorChar

                    strOutputLine &= strQuotes & drExportInsert("ContactPhone") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactWATTS") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactFax") & strQuotes & strSeparatorChar
                Else
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingName") & strQuotes & strSeparatorChar
                    strOutputLine += strQuotes & Replace(drExportInsert("ContactBillingStreet").ToString(), ControlChars.CrLf, " ") & strQuotes & strSeparatorChar
                    ' Same column layout as the physical-address branch, using the billing fields
                    ' instead.
                    strOutputLine += strQuotes & strQuotes & strSeparatorChar

                    strOutputLine &= strQuotes & drExportInsert("ContactBillingCity") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingState") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingZip") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingCountry") & strQuotes & strSeparatorChar

                    strOutputLine &= strQuotes & drExportInsert("ContactBillingPhone") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingWATTS") & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drExportInsert("ContactBillingFax") & strQuotes & strSeparatorChar
                End If

                ' Null PaymentTerms and NumberOfDays are passed as 0 when building the TERMS text.
                strOutputLine += strQuotes & clsDataFunctions.GetPaymentTermsString(Nz(drExportInsert("PaymentTerms"), 0), Nz(drExportInsert("PaymentTermsDescription")), Nz(drExportInsert("NumberOfDays"), 0)) & strQuotes & strSeparatorChar
                strOutputLine &= strQuotes & drExportInsert("TaxIDNumber") & strQuotes

                objOutputStreamWriter.WriteLine(strOutputLine)

            Next drExportInsert

            ' *****************************************************************************************************************
            ' DEFINE Transactions in the DATASET
            ' *****************************************************************************************************************
            ' Per http://www.qbwebconnector.com/tutorial/transactions.html:
            'https://developer.intuit.com/docs/0210_software_development_kits/0600_downloads/01_intuit_interchange_file 


            ' As per instructions, the TAB section looks like this:
            '!TRNS        TRNSID  TRNSTYPE DATE  ACCNT  NAME  AMOUNT  DOCNUM  MEMO CLEAR TOPRINT
            '

            'Then, you create SPL lines.  They are like this:
            '!SPL SPLID TRNSTYPE DATE ACCNT NAME AMOUNT DOCNUM MEMO CLEAR TOPRINT


            ' EXAMPLE OUTPUT OF TRANSACTION DEFINITION RECORD:
            '====BEGIN TRANSACTION DEFINITION TAB========================================= 
            ' !TRNS	TRNSID	TRNSTYPE	DATE	ACCNT	NAME	AMOUNT	DOCNUM	MEMO	CLEAR	TOPRINT	NAMEISTAXABLE
            '!SPL	SPLID	TRNSTYPE	DATE	ACCNT	NAME	AMOUNT	DOCNUM	MEMO	CLEAR	TOPRINT	QNTY	PRICE	INVITEM	TAXABLE	EXTRAMEMO
            'ENDTRNS

            '!TRNS      TRNSID  	TRNSTYPE   	DATE	ACCNT	NAME	AMOUNT	DOCNUM	MEMO								CLEAR	TOPRINT
            'ENDTRNS
            '=====================================================================================

            strOutputLine = strQuotes & "!TRNS" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "TRNSID" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "TRNSTYPE" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "DATE" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ACCNT" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "NAME" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "AMOUNT" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "DOCNUM" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "MEMO" & strQuotes
            ' The TRNS header has nine columns, matching the nine fields written on each TRNS line
            ' below.
            objOutputStreamWriter.WriteLine(strOutputLine)

            strOutputLine = strQuotes & "!SPL" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "SPLID" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "TRNSTYPE" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "DATE" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "ACCNT" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "NAME" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "AMOUNT" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "DOCNUM" & strQuotes & strSeparatorChar
            strOutputLine += strQuotes & "MEMO" & strQuotes
            objOutputStreamWriter.WriteLine(strOutputLine)

            ' The header block ends with !ENDTRNS before any transaction data is written.
            strOutputLine = strQuotes & "!ENDTRNS" & strQuotes
            objOutputStreamWriter.WriteLine(strOutputLine)

            ' One bill per InvoiceCreditDebits row. The detail filter below uses invoice, debit
            ' account and credit account, so one invoice with several account pairs produces
            ' several bills.
            For Each drExportInsert In dsExportInsert.Tables("InvoiceCreditDebits").Rows

                strOutputLine = strQuotes & "TRNS" & strQuotes & strSeparatorChar
                ' TRNSID is left empty.
                strOutputLine += strQuotes & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & "BILL" & strQuotes & strSeparatorChar

                'Get actual (not modified for QuickBooks) Invoice Date since it is used in multiple records:
                drNewDetailRow = dsExportInsert.Tables("Invoices").Select("InvoiceID=" & drExportInsert("InvoiceID"))(0)
                ' Select(...)(0) requires a matching Invoices row for every InvoiceID here; an
                ' empty result throws. ShortDate uses the current culture's pattern, so the file's
                ' date format follows the machine's locale.
                strInvoiceDate = FormatDateTime(drNewDetailRow("InvoiceDate"), DateFormat.ShortDate)
                strReferenceNumber = drNewDetailRow("InvoiceNumber")
                ' BillAsContactID must match a row in AgentContacts, or the lookup below throws
                ' when indexing the empty result.
                intContactID = drNewDetailRow("BillAsContactID")

                strOutputLine += strQuotes & strInvoiceDate & strQuotes & strSeparatorChar
                strOutputLine &= strQuotes & drExportInsert("CreditAccount") & strQuotes & strSeparatorChar

                '*******************************************************************************
                ' GET the Contact info to pass to quickbooks for the name of the AP account
                '*******************************************************************************
                drNewDetailRow = dsExportInsert.Tables("AgentContacts").Select("ContactID=" & intContactID)(0)
                ' Same rule as the vendor section: ExportContactCode when non-empty, else
                ' ContactCode. The TRNS NAME must equal a VEND NAME written earlier, so change
                ' both places together.
                If Nz(drNewDetailRow("ExportContactCode")) = "" Then
                    strAgentCode = drNewDetailRow("ContactCode")
                Else
                    strAgentCode = drNewDetailRow("ExportContactCode")
                End If
                strOutputLine += strQuotes & strAgentCode & strQuotes & strSeparatorChar

                'get the total amount of the {invoice credit DebitCredit, for each DEBIT account to which it is summed.}
                dblLineItemAmount = 0
                ' Sums every detail row for this invoice with the same debit and credit account.
                ' Single quotes are doubled so account codes work inside the DataTable.Select
                ' string literal. For example, details of 120.00 and 30.50 give 150.50, which is
                ' written negated as -150.50 on the TRNS line. The SPL lines then carry +120.00
                ' and +30.50, so the bill nets to zero. If no rows match, the amount is 0 and no
                ' SPL lines follow.
                For Each drNewDetailRow In dsExportInsert.Tables("InvoiceExportDetails").Select("InvoiceID=" & drExportInsert("InvoiceID") & " AND DebitAccount='" & drExportInsert("DebitAccount").ToString().Replace("'", "''") & "' AND CreditAccount='" & drExportInsert("CreditAccount").ToString().Replace("'", "''") & "'")
                    dblLineItemAmount += drNewDetailRow("Amount")
                Next drNewDetailRow

                'Note that this BILL will deduct from Accounts Payable and ADD to the 
                ' the Credit Account ( the "DebitAccount", NOT the "DebitAccount" from the drExportInsert("DebitAccount" ).
                ' This is similar to a credit card charge (or a refund).

                ' Accounts Payable are generally credited, so the MAX sum of each debit account is 
                ' made negative for this transaction.

                strOutputLine += strQuotes & Decimal.Negate(dblLineItemAmount) & strQuotes & strSeparatorChar

                strOutputLine += strQuotes & strReferenceNumber & strQuotes & strSeparatorChar
                strOutputLine += strQuotes & strQuotes ' leave the memo out.  For some reason, QuickBooks was having trouble with it.

                objOutputStreamWriter.WriteLine(strOutputLine)

                ' This filter must stay identical to the one used for the total above. Otherwise
                ' the split lines will not add back to the negated TRNS amount.
                For Each drNewDetailRow In dsExportInsert.Tables("InvoiceExportDetails").Select("InvoiceID=" & drExportInsert("InvoiceID") & " AND DebitAccount='" & drExportInsert("DebitAccount").ToString().Replace("'", "''") & "' AND CreditAccount='" & drExportInsert("CreditAccount").ToString().Replace("'", "''") & "'")

                    strOutputLine = strQuotes & "SPL" & strQuotes & strSeparatorChar
                    ' SPLID is the InvoiceExportDetailID of the detail row.
                    strOutputLine &= strQuotes & drNewDetailRow("InvoiceExportDetailID") & strQuotes & strSeparatorChar
                    strOutputLine += strQuotes & "BILL" & strQuotes & strSeparatorChar
                    strOutputLine += strQuotes & strInvoiceDate & strQuotes & strSeparatorChar
                    strOutputLine &= strQuotes & drNewDetailRow("DebitAccount") & strQuotes & strSeparatorChar
                    ' NAME is blank on splits; the vendor is named only on the TRNS line.
                    strOutputLine += strQuotes & strQuotes & strSeparatorChar
                    ' Amounts are converted to text with the current culture, so the decimal
                    ' separator follows the machine's locale, as the dates do.
                    strOutputLine &= strQuotes & drNewDetailRow("Amount") & strQuotes & strSeparatorChar
                    strOutputLine += strQuotes & strReferenceNumber & strQuotes & strSeparatorChar

                    strOutputLine &= strQuotes & Replace(Nz(drNewDetailRow("MemoText")), strQuotes, strQuotes & strQuotes) & strQuotes
                    objOutputStreamWriter.WriteLine(strOutputLine)

                Next drNewDetailRow

                ' ENDTRNS closes each bill, so every TRNS line must be followed by its SPL lines
                ' and this terminator.
                strOutputLine = strQuotes & "ENDTRNS" & strQuotes
                objOutputStreamWriter.WriteLine(strOutputLine)

            Next drExportInsert

            objOutputStreamWriter.Flush()
            objOutputStreamWriter.Close()
        Catch ex As Exception
            Throw ex
        Finally
            If objOutputStreamWriter IsNot Nothing Then
                objOutputStreamWriter.Close()
            End If
            objOutputStreamWriter = Nothing
            ' The dataset is disposed whether or not writing succeeded.
            If dsExportInsert IsNot Nothing Then
                dsExportInsert.Dispose()
            End If
            dsExportInsert = Nothing
            drExportInsert = Nothing
        End Try

    End Sub

End Class
