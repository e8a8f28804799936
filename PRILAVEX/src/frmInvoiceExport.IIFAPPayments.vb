' Builds a comma-separated QuickBooks IIF file of vendor check payments for one invoice export
' batch. It fetches a multi-table DataSet from the remote invoices service and names its tables by
' position. It then writes, in order, account definitions, vendor records and one TRNS/SPL/ENDTRNS
' check block per row of CheckCreditDebits. Each check amount and memo comes from the export
' detail rows that match that check. The writer and DataSet are released in the Finally block
' whether or not writing succeeds.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects
Imports System.IO

Partial Public Class frmInvoiceExport
	Inherits frmTFBase
	
	
	''' <summary>
	''' Overwrites any existing file at strOutputFileName. It relies on the service returning at
	''' least seven tables in the fixed order that the renaming below assumes.
	''' </summary>
	Private Sub CreateFile_QuickbooksIIF_APPayments(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
		
		Dim objStreamWriter As StreamWriter
		Dim strRow As String
		Dim dsExport As DataSet
		Dim row, row2 As DataRow
		Dim strQuote As String
		Dim strComma As String
		Dim strDate As String
		Dim strReferenceNumber As String
		Dim strAccountCode As String
		Dim strMemo As String
		Dim decTotalAmount As Decimal
		Dim intContactID As Integer
		
		Try
			
			strComma = ","
			strQuote = Chr(34)
			
			objStreamWriter = New StreamWriter(strOutputFileName)
			
			dsExport = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)
			
			With dsExport
				' Later code refers to tables only by these names, so the indexes here must follow
				' the order of the service's result tables.
				.Tables(0).TableName = "InvoiceExports" 'parent table
				.Tables(1).TableName = "InvoiceExportDetails" 'child table for invoices
				.Tables(2).TableName = "CreditAccounts"
				.Tables(3).TableName = "DebitAccounts"
				.Tables(4).TableName = "CheckCreditDebits"
				.Tables(5).TableName = "AgentContacts"
				.Tables(6).TableName = "Invoices"
				
			End With
			
			'Output Account Header
			strRow = strQuote & "!ACCNT" & strQuote & strComma
			strRow = strRow & strQuote & "NAME" & strQuote & strComma
			strRow = strRow & strQuote & "ACCNTTYPE" & strQuote & strComma
			strRow = strRow & strQuote & "DESC" & strQuote & strComma
			strRow = strRow & strQuote & "ACCNUM" & strQuote & strComma
			strRow = strRow & strQuote & "EXTRA" & strQuote
			objStreamWriter.WriteLine(strRow)
			
			'populate accounts
			For Each row In dsExport.Tables("CreditAccounts").Rows
				' Each credit account is declared with type AP. Three empty quoted fields fill
				' DESC, ACCNUM and EXTRA, so every row has the six columns of the !ACCNT header.
				strRow = strQuote & "ACCNT" & strQuote & strComma
				strRow = strRow & strQuote & row("CreditAccount") & strQuote & strComma
				strRow = strRow & strQuote & "AP" & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & strQuote
				objStreamWriter.WriteLine(strRow)
			Next 
			
			
			
			' Debit accounts are declared as BANK; each check's TRNS line posts to its
			' DebitAccount.
			For Each row In dsExport.Tables("DebitAccounts").Rows
				strRow = strQuote & "ACCNT" & strQuote & strComma
				strRow = strRow & strQuote & row("DebitAccount") & strQuote & strComma
				strRow = strRow & strQuote & "BANK" & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & strQuote
				objStreamWriter.WriteLine(strRow)
			Next 
			
			''Output Vendor Header
			strRow = strQuote & "!VEND" & strQuote & strComma
			strRow = strRow & strQuote & "NAME" & strQuote & strComma
			strRow = strRow & strQuote & "COMPANYNAME" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR1" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR2" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR3" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR4" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR5" & strQuote & strComma
			strRow = strRow & strQuote & "ADDR6" & strQuote & strComma
			strRow = strRow & strQuote & "PHONE1" & strQuote & strComma
			strRow = strRow & strQuote & "PHONE2" & strQuote & strComma
			strRow = strRow & strQuote & "FAXNUM" & strQuote & strComma
			strRow = strRow & strQuote & "TERMS" & strQuote & strComma
			strRow = strRow & strQuote & "TAXID" & strQuote
			objStreamWriter.WriteLine(strRow)
			
			'Output vendor records
			For Each row In dsExport.Tables("AgentContacts").Rows 'each row is a vendor/agent to write out
				strRow = strQuote & "VEND" & strQuote & strComma
				' The vendor NAME is ExportContactCode when that is non-empty, otherwise
				' ContactCode. The check loop repeats this rule so each check's NAME matches a
				' VEND record.
				If Nz(row("ExportContactCode")) = "" Then
					strRow = strRow & strQuote & row("ContactCode") & strQuote & strComma
				Else
					strRow = strRow & strQuote & row("ExportContactCode") & strQuote & strComma
				End If
				' A null flag defaults to True, so the physical address is used. Fields map as
				' COMPANYNAME=name, ADDR1=street, ADDR2 blank, ADDR3..ADDR6=city, state, zip,
				' country, then PHONE1, PHONE2 (WATTS) and FAXNUM.
				If Nz(row("BillingAddressIsPhysical"), True) Then
					strRow = strRow & strQuote & row("ContactName") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactStreet") & strQuote & strComma
					strRow = strRow & strQuote & strQuote & strComma
					strRow = strRow & strQuote & row("ContactCity") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactState") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactZip") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactCountry") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactPhone") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactWATTS") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactFax") & strQuote & strComma
				Else
					strRow = strRow & strQuote & row("ContactBillingName") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingStreet") & strQuote & strComma
					strRow = strRow & strQuote & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingCity") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingState") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingZip") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingCountry") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingPhone") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingWATTS") & strQuote & strComma
					strRow = strRow & strQuote & row("ContactBillingFax") & strQuote & strComma
				End If
				
				' Null payment terms and day counts are passed as 0 and a null description through
				' Nz, before the text is built by GetPaymentTermsString.
				strRow = strRow & strQuote & clsDataFunctions.GetPaymentTermsString(Nz(row("PaymentTerms"), 0), Nz(row("PaymentTermsDescription")), Nz(row("NumberOfDays"), 0)) & strQuote & strComma
				strRow = strRow & strQuote & row("TaxIDNumber") & strQuote
				objStreamWriter.WriteLine(strRow)
			Next ' Vendor rows... to next vendor
			
			' Output TRNS Checks and SPL rows
			strRow = strQuote & "!TRNS" & strQuote & strComma
			strRow = strRow & strQuote & "TRNSID" & strQuote & strComma
			strRow = strRow & strQuote & "TRNSTYPE" & strQuote & strComma
			strRow = strRow & strQuote & "DATE" & strQuote & strComma
			strRow = strRow & strQuote & "ACCNT" & strQuote & strComma
			strRow = strRow & strQuote & "NAME" & strQuote & strComma
			strRow = strRow & strQuote & "AMOUNT" & strQuote & strComma
			strRow = strRow & strQuote & "DOCNUM" & strQuote & strComma
			strRow = strRow & strQuote & "MEMO" & strQuote
			objStreamWriter.WriteLine(strRow)
			strRow = strQuote & "!SPL" & strQuote & strComma
			strRow = strRow & strQuote & "SPLID" & strQuote & strComma
			strRow = strRow & strQuote & "TRNSTYPE" & strQuote & strComma
			strRow = strRow & strQuote & "DATE" & strQuote & strComma
			strRow = strRow & strQuote & "ACCNT" & strQuote & strComma
			strRow = strRow & strQuote & "NAME" & strQuote & strComma
			strRow = strRow & strQuote & "AMOUNT" & strQuote & strComma
			strRow = strRow & strQuote & "DOCNUM" & strQuote & strComma
			strRow = strRow & strQuote & "MEMO" & strQuote
			objStreamWriter.WriteLine(strRow)
			strRow = strQuote & "!ENDTRNS" & strQuote
			objStreamWriter.WriteLine(strRow)
			
			For Each row In dsExport.Tables("CheckCreditDebits").Rows
				strRow = strQuote & "TRNS" & strQuote & strComma
				' TRNSID is left blank for every check.
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & "CHECK" & strQuote & strComma
				strReferenceNumber = row("ReferenceNumber")
				intContactID = row("AgentContactID")
				' FormatDateTime uses the current culture's short date pattern, so the date text
				' depends on the machine's regional settings.
				strDate = FormatDateTime(CDate(row("PaymentDate")), DateFormat.ShortDate)
				strRow = strRow & strQuote & strDate & strQuote & strComma
				strRow = strRow & strQuote & row("DebitAccount") & strQuote & strComma
				' Select returns every vendor row with this ContactID and the first is taken. If
				' none matches, indexing the empty array throws and the export stops.
				row2 = dsExport.Tables("AgentContacts").Select("ContactID=" & intContactID)(0)
				
				If Nz(row2("ExportContactCode")) = "" Then
					strAccountCode = row2("ContactCode")
				Else
					strAccountCode = row2("ExportContactCode")
				End If
				
				strRow = strRow & strQuote & strAccountCode & strQuote & strComma
				' The total is reset for each check row, because the details are summed separately
				' per check.
				decTotalAmount = 0
				' Detail rows must match reference, debit account and credit account. Single
				' quotes are doubled to escape them inside Select string literals, e.g. O'Brien
				' becomes 'O''Brien', and appending "" turns a null field into an empty string.
				For Each row2 In dsExport.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & Replace(row("ReferenceNumber") & "", "'", "''") & "' AND DebitAccount='" & Replace(row("DebitAccount") & "", "'", "''") & "' AND CreditAccount='" & Replace(row("CreditAccount") & "", "'", "''") & "'")
					decTotalAmount = decTotalAmount + row2("Amount")
				Next 
				' The TRNS line carries the negated total and the SPL line the positive total, so
				' the transaction balances. For example, details of 100.00 and 50.25 give TRNS
				' -150.25 and SPL 150.25.
				strRow = strRow & strQuote & -decTotalAmount & strQuote & strComma
				strRow = strRow & strQuote & strReferenceNumber & strQuote & strComma
				' The memo is left empty on the TRNS line and written only on the SPL line.
				strRow = strRow & strQuote & strQuote
				
				objStreamWriter.WriteLine(strRow)
				strMemo = ""
				' The same filter is run again to join the MemoText values with ", ", e.g. "Inv 1,
				' Inv 2". The first match sets the starting value so no leading separator appears.
				For Each row2 In dsExport.Tables("InvoiceExportDetails").Select("ReferenceNumber='" & Replace(row("ReferenceNumber") & "", "'", "''") & "' AND DebitAccount='" & Replace(row("DebitAccount") & "", "'", "''") & "' AND CreditAccount='" & Replace(row("CreditAccount") & "", "'", "''") & "'")
					If (strMemo <> "") Then
						strMemo = strMemo & ", " & row2("MemoText")
					Else
						strMemo = row2("MemoText") 'set the initial value
					End If
				Next 
				
				strRow = strQuote & "SPL" & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & "CHECK" & strQuote & strComma
				strRow = strRow & strQuote & strDate & strQuote & strComma
				strRow = strRow & strQuote & row("CreditAccount") & strQuote & strComma
				strRow = strRow & strQuote & strQuote & strComma
				strRow = strRow & strQuote & decTotalAmount & strQuote & strComma
				strRow = strRow & strQuote & strReferenceNumber & strQuote & strComma
				' Embedded double quotes in the memo are doubled so the memo stays one quoted
				' field.
				strRow = strRow & strQuote & Replace(strMemo, strQuote, strQuote & strQuote) & strQuote
				objStreamWriter.WriteLine(strRow)
				' ENDTRNS closes each check block, so every TRNS/SPL pair is its own transaction.
				strRow = strQuote & "ENDTRNS" & strQuote
				objStreamWriter.WriteLine(strRow)
			Next 

			
			' On success the writer is flushed and closed here. The Finally block closes it again,
			' and any error from that second close is swallowed by its empty Catch.
			objStreamWriter.Flush()
			objStreamWriter.Close()
			
		Catch ex As Exception
			' The exception is passed back to the caller after the Finally cleanup runs.
			Throw ex
		Finally
			Try
				' This covers failures before the normal close. If the StreamWriter constructor
				' failed, the variable is Nothing and nothing is closed.
				If Not (objStreamWriter Is Nothing) Then
					objStreamWriter.Close()
				End If
			Catch
			End Try
			'UPGRADE_NOTE: Object objStreamWriter may not be destroyed until it is garbage collected.
			objStreamWriter = Nothing
			' The DataSet is disposed on both the success and the failure paths.
			If Not (dsExport Is Nothing) Then
				dsExport.Dispose()
			End If
			'UPGRADE_NOTE: Object dsExport may not be destroyed until it is garbage collected.
			dsExport = Nothing
			'UPGRADE_NOTE: Object row may not be destroyed until it is garbage collected.
			row = Nothing
		End Try
		
	End Sub
End Class
