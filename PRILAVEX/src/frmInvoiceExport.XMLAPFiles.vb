' Exports accounts-payable invoices as QuickBooks bills, and their checks as bill payments, to a
' locally running QuickBooks through the QBXML request processor, handing the open output file
' stream to each send helper. Both methods run the same sequence. They load an export dataset from
' the remote invoices service and name its tables by position, then open a QuickBooks session and
' send accounts and vendors, where any failure aborts the whole run. Next they send each invoice
' or payment, collecting errors per item and writing each detail row's status back to the service.
' Option Compare Text makes the string tests below, such as the "Successful" and credit-account
' comparisons, case-insensitive.
Option Compare Text

Imports System.IO


Partial Public Class frmInvoiceExport
	Inherits frmTFBase

#Region " QuickBooks XML Export "

	''' <summary>
	''' Exports one invoice export batch as bills. The service must return at least seven tables in
	''' the order the With block names them. A failed invoice does not stop the loop; all invoice
	''' errors are thrown together as one exception after the loop.
	''' </summary>
	Private Sub CreateFile_QuickbooksXML_APInvoices(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
		Dim stmOutput As IO.StreamWriter
		Dim objRemoting As BridaLin.IInvoices
		Dim dsExport As DataSet
		Dim drTemp, drTemp2 As DataRow
		Dim dscRequestProcessor As QBXMLRP2Lib.RequestProcessor2
		Dim strSessionTicket, strCreditAccount, strMsg As String
		Dim arlErrors As New ArrayList
		Dim intTotalInvoices, intTotalInvoicesProcessed As Integer
		Dim strText As String
		Dim bReexport As Boolean
		Dim strOldCaption As String

		Try
			Cursor.Current = Cursors.WaitCursor
			strOldCaption = Text

			' If the stream constructor throws, stmOutput stays Nothing, and the Close in Finally
			' fails inside its own empty Catch.
			stmOutput = New IO.StreamWriter(strOutputFileName)
			objRemoting = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
			dsExport = objRemoting.CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)

			' Every later lookup uses these names, so a different table order from the service
			' would make each Select read the wrong table.
			With dsExport
				.Tables(0).TableName = "InvoiceExports"
				.Tables(1).TableName = "InvoiceExportDetails"
				.Tables(2).TableName = "CreditAccounts"
				.Tables(3).TableName = "DebitAccounts"
				.Tables(4).TableName = "InvoiceCreditDebits"
				.Tables(5).TableName = "AgentContacts"
				.Tables(6).TableName = "Invoices"
			End With

			'Startup QuickBooks
			Try
				' The connection uses an empty application ID and an empty file name with
				' DoNotCare mode, so the session attaches to the company file already open. A
				' failure whose message contains "QuickBooks is not running" is rethrown with a
				' shorter message; any other failure keeps the original text.
				dscRequestProcessor = New QBXMLRP2Lib.RequestProcessor2Class
				dscRequestProcessor.OpenConnection2("", pstrMsgBoxTitle, QBXMLRP2Lib.QBXMLRPConnectionType.localQBD)
				strSessionTicket = dscRequestProcessor.BeginSession("", QBXMLRP2Lib.QBFileMode.qbFileOpenDoNotCare)
			Catch ex As Exception
				If ex.Message.IndexOf("QuickBooks is not running") >= 0 Then
					Throw New Exception("QuickBooks must be running to export records.")
				Else
					Throw New Exception("The following error occured while trying to connect to QuickBooks:" & vbNewLine & ex.Message)
				End If
			End Try

			'Export accounts
			For Each drTemp In dsExport.Tables("CreditAccounts").Rows
				' Credit accounts go in as "AccountsPayable" and debit accounts below as
				' "CostOfGoodsSold". Any failure here or in the vendor loop leaves the method
				' before any invoice is attempted.
				Try
					SendMessage_QuickbooksXML_Account(stmOutput, strSessionTicket, dscRequestProcessor, drTemp("CreditAccount"), "AccountsPayable")
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your credit accounts.  This is a fatal error and no bills have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			For Each drTemp In dsExport.Tables("DebitAccounts").Rows
				Try
					SendMessage_QuickbooksXML_Account(stmOutput, strSessionTicket, dscRequestProcessor, drTemp("DebitAccount"), "CostOfGoodsSold")
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your debit accounts.  This is a fatal error and no bills have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			'Export vendors
			For Each drTemp In dsExport.Tables("AgentContacts").Rows
				Try
					SendMessage_QuickbooksXML_Vendor(stmOutput, strSessionTicket, dscRequestProcessor, drTemp)
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your vendors.  This is a fatal error and no bills have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			intTotalInvoices = 0
			intTotalInvoicesProcessed = 0
			' Each invoice has its own Try, so one failure is recorded and the loop moves on to
			' the next invoice.
			For Each drTemp In dsExport.Tables("Invoices").Rows
				intTotalInvoicesProcessed += 1
				' The caption shows progress, for example "(3 of 10)". DoEvents lets the form
				' repaint, and the wait cursor is set again after it.
				Text = strOldCaption & " (" & intTotalInvoicesProcessed & " of " & dsExport.Tables("Invoices").Rows.Count & ")"
				Application.DoEvents()
				Cursor.Current = Cursors.WaitCursor

				Try
					bReexport = False
					' bReexport is set if any detail row of this invoice already reads
					' "Successful". Answering Yes clears it so the invoice is sent again.
					' Answering No skips the invoice without counting it as exported or as an
					' error.
					For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & drTemp("InvoiceID"))
						If Nz(drTemp2("ExportStatus")) = "Successful" Then
							bReexport = True
						End If
					Next drTemp2
					If bReexport AndAlso MsgBoxResult.Yes = MsgBox("Invoice " & drTemp("InvoiceNumber") & " appears to have been exported already. Do you want to export it again?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) Then
						bReexport = False
					End If

					If bReexport = False Then
						'See if all of the invoice details have the same QB credit account
						strCreditAccount = ""
						' The last credit account seen is kept, and the loop throws when two
						' differ: rows A, A, B fail at B. With no rows, strCreditAccount stays ""
						' and is passed on as such.
						For Each drTemp2 In dsExport.Tables("InvoiceCreditDebits").Select("InvoiceID=" & drTemp("InvoiceID"))
							If strCreditAccount <> "" AndAlso strCreditAccount <> drTemp2("CreditAccount") Then
								Throw New Exception("An invoice can only have one distinct credit account on it.")
							End If
							strCreditAccount = drTemp2("CreditAccount")
						Next drTemp2


						' Indexing (0) throws when no contact matches BillAsContactID, and the
						' Catch below records that as this invoice's error.
						drTemp2 = dsExport.Tables("AgentContacts").Select("ContactID=" & drTemp("BillAsContactID"))(0)
						SendMessage_QuickbooksXML_Bill(stmOutput, strSessionTicket, dscRequestProcessor, drTemp, drTemp2, strCreditAccount, dsExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & drTemp("InvoiceID")))

						'Export was a success
						For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & drTemp("InvoiceID"))
							objRemoting.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drTemp2("InvoiceExportID"), drTemp2("InvoiceExportDetailID"), "Successful", pobjUser.UserName)
						Next drTemp2
						intTotalInvoices += 1
					End If

				Catch ex As Exception
					' The exception text itself becomes the ExportStatus of each detail row, so a
					' later run sees no "Successful" and does not ask before resending. If this
					' status update throws, it escapes the loop and ends the whole export.
					arlErrors.Add("Invoice " & drTemp("InvoiceNumber") & ": " & ex.Message)
					For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select("InvoiceID=" & drTemp("InvoiceID"))
						objRemoting.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drTemp2("InvoiceExportID"), drTemp2("InvoiceExportDetailID"), ex.Message, pobjUser.UserName)
					Next drTemp2
				End Try
			Next drTemp

			' Errors surface as one thrown exception, for example "2 of 5 bills were exported
			' successfully", where the 5 also counts invoices the user chose to skip.
			' mbSupressMessages silences only the all-success message.
			If arlErrors.Count > 0 Then
				strText = ""
				For Each strMsg In arlErrors
					strText = strText & strMsg & vbNewLine
				Next strMsg
				strText = "Errors occured while exporting these bills to QuickBooks. " & intTotalInvoices & " of " & intTotalInvoicesProcessed & " bills were exported successfully.  The following errors occured:" & vbNewLine & strText
				Throw New Exception(strText)
			ElseIf mbSupressMessages = False Then
				MsgBox(intTotalInvoices & " bills were successfully exported.  There were no errors.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
			End If

			' On the error path the stream is closed by Finally instead, where a second Close on
			' an already closed stream is harmless.
			stmOutput.Flush()
			stmOutput.Close()

		Catch ex As Exception
			Throw ex

		Finally
			' Cleanup runs on every path. The session is ended only when a ticket was obtained,
			' the connection is closed even without a session, and the caption and cursor are
			' restored.
			Try
				stmOutput.Close()
			Catch e As Exception
			End Try
			stmOutput = Nothing

			If dsExport IsNot Nothing Then
				dsExport.Dispose()
			End If
			dsExport = Nothing

			drTemp = Nothing

			Try
				If dscRequestProcessor IsNot Nothing Then
					If strSessionTicket <> "" Then
						dscRequestProcessor.EndSession(strSessionTicket)
					End If
					dscRequestProcessor.CloseConnection()
				End If
			Catch ex As Exception
			End Try
			Cursor.Current = Cursors.Default
			Me.Text = strOldCaption
		End Try

	End Sub


	''' <summary>
	''' Exports one batch as bill payments, using the same sequence as the bill export. Here the
	''' service must return eight tables, with table 4 holding CheckCreditDebits and table 7 holding
	''' Checks.
	''' </summary>
	Private Sub CreateFile_QuickbooksXML_APPayments(ByVal intInvoiceExportID As Integer, ByVal strOutputFileName As String)
		Dim stmOutput As IO.StreamWriter
		Dim objRemoting As BridaLin.IInvoices
		Dim dsExport As DataSet
		Dim drTemp, drTemp2 As DataRow
		Dim dscRequestProcessor As QBXMLRP2Lib.RequestProcessor2
		Dim strSessionTicket, strCheckFilter, strMsg As String
		Dim arlErrors As New ArrayList
		Dim intTotalChecks, intTotalChecksProcessed As Integer
		Dim strText As String
		Dim bReexport As Boolean
		Dim strOldCaption As String

		Try
			Cursor.Current = Cursors.WaitCursor
			strOldCaption = Text

			stmOutput = New IO.StreamWriter(strOutputFileName)
			objRemoting = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices)
			dsExport = objRemoting.CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)

			With dsExport
				.Tables(0).TableName = "InvoiceExports"
				.Tables(1).TableName = "InvoiceExportDetails"
				.Tables(2).TableName = "CreditAccounts"
				.Tables(3).TableName = "DebitAccounts"
				.Tables(4).TableName = "CheckCreditDebits"
				.Tables(5).TableName = "AgentContacts"
				.Tables(6).TableName = "Invoices"
				.Tables(7).TableName = "Checks"
			End With

			'Startup QuickBooks
			Try
				dscRequestProcessor = New QBXMLRP2Lib.RequestProcessor2Class
				dscRequestProcessor.OpenConnection2("", pstrMsgBoxTitle, QBXMLRP2Lib.QBXMLRPConnectionType.localQBD)
				strSessionTicket = dscRequestProcessor.BeginSession("", QBXMLRP2Lib.QBFileMode.qbFileOpenDoNotCare)
			Catch ex As Exception
				If ex.Message.IndexOf("QuickBooks is not running") >= 0 Then
					Throw New Exception("QuickBooks must be running to export records.")
				Else
					Throw New Exception("The following error occured while trying to connect to QuickBooks:" & vbNewLine & ex.Message)
				End If
			End Try

			'Export accounts
			For Each drTemp In dsExport.Tables("CreditAccounts").Rows
				Try
					SendMessage_QuickbooksXML_Account(stmOutput, strSessionTicket, dscRequestProcessor, drTemp("CreditAccount"), "AccountsPayable")
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your credit accounts.  This is a fatal error and no bill payments have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			' Debit accounts are sent as "Bank" accounts here, since payments draw on them.
			For Each drTemp In dsExport.Tables("DebitAccounts").Rows
				Try
					SendMessage_QuickbooksXML_Account(stmOutput, strSessionTicket, dscRequestProcessor, drTemp("DebitAccount"), "Bank")
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your debit accounts.  This is a fatal error and no bill payments have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			'Export vendors
			For Each drTemp In dsExport.Tables("AgentContacts").Rows
				Try
					SendMessage_QuickbooksXML_Vendor(stmOutput, strSessionTicket, dscRequestProcessor, drTemp)
				Catch ex As Exception
					Throw New Exception("The following error occured while processing your vendors.  This is a fatal error and no bill payments have been exported to Quickbooks." & vbNewLine & ex.Message)
				End Try
			Next drTemp

			intTotalChecks = 0
			intTotalChecksProcessed = 0
			' Each CheckCreditDebits row is treated as one payment, and progress counts these
			' rows.
			For Each drTemp In dsExport.Tables("CheckCreditDebits").Rows
				intTotalChecksProcessed += 1
				Text = strOldCaption & " (" & intTotalChecksProcessed & " of " & dsExport.Tables("CheckCreditDebits").Rows.Count & ")"
				Application.DoEvents()
				Cursor.Current = Cursors.WaitCursor

				Try
					' A payment is identified by reference number plus credit and debit account.
					' Doubling single quotes keeps values inside the Select string literals, so
					' A'B becomes 'A''B'.
					strCheckFilter = "ReferenceNumber='" & Replace(drTemp("ReferenceNumber").ToString, "'", "''") & "'" &
						" AND CreditAccount='" & Replace(drTemp("CreditAccount").ToString, "'", "''") & "'" &
						" AND DebitAccount='" & Replace(drTemp("DebitAccount").ToString, "'", "''") & "'"

					bReexport = False
					' The re-export check works as for invoices, but matches detail rows through
					' the payment filter.
					For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select(strCheckFilter)
						If Nz(drTemp2("ExportStatus")) = "Successful" Then
							bReexport = True
						End If
					Next drTemp2
					If bReexport AndAlso MsgBoxResult.Yes = MsgBox("Payment " & drTemp("ReferenceNumber") & " for " & drTemp("CreditAccount") & "/" & drTemp("DebitAccount") & " appears to have been exported already. Do you want to export it again?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) Then
						bReexport = False
					End If

					If bReexport = False Then
						' The vendor is the AgentContacts row matching AgentContactID; when none
						' matches, (0) throws into this payment's Catch.
						drTemp2 = dsExport.Tables("AgentContacts").Select("ContactID=" & drTemp("AgentContactID"))(0)
						' All detail rows matching the filter are passed, so one payment can cover
						' several detail rows.
						SendMessage_QuickbooksXML_BillPayment(stmOutput, strSessionTicket, dscRequestProcessor, drTemp, drTemp2, dsExport.Tables("InvoiceExportDetails").Select(strCheckFilter))

						'Export was a success
						For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select(strCheckFilter)
							objRemoting.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drTemp2("InvoiceExportID"), drTemp2("InvoiceExportDetailID"), "Successful", pobjUser.UserName)
						Next drTemp2
						intTotalChecks += 1
					End If

				Catch ex As Exception
					' On failure, every matching detail row gets the exception text as its status,
					' which keeps it out of the re-export prompt on a later run.
					arlErrors.Add("Payment " & drTemp("ReferenceNumber") & " for " & drTemp("CreditAccount") & "/" & drTemp("DebitAccount") & ": " & ex.Message)
					For Each drTemp2 In dsExport.Tables("InvoiceExportDetails").Select(strCheckFilter)
						objRemoting.UpdateInvoiceExportDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drTemp2("InvoiceExportID"), drTemp2("InvoiceExportDetailID"), ex.Message, pobjUser.UserName)
					Next drTemp2
				End Try
			Next drTemp

			' As with bills, the processed count includes payments the user declined to resend.
			If arlErrors.Count > 0 Then
				strText = ""
				For Each strMsg In arlErrors
					strText = strText & strMsg & vbNewLine
				Next strMsg
				strText = "Errors occured while exporting these bill payments to QuickBooks. " & intTotalChecks & " of " & intTotalChecksProcessed & " bill payments were exported successfully.  The following errors occured:" & vbNewLine & strText
				Throw New Exception(strText)
			ElseIf mbSupressMessages = False Then
				MsgBox(intTotalChecks & " bill payments were successfully exported.  There were no errors.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
			End If

			stmOutput.Flush()
			stmOutput.Close()

		Catch ex As Exception
			Throw ex

		Finally
			Try
				stmOutput.Close()
			Catch e As Exception
			End Try
			stmOutput = Nothing

			If dsExport IsNot Nothing Then
				dsExport.Dispose()
			End If
			dsExport = Nothing

			drTemp = Nothing

			Try
				If dscRequestProcessor IsNot Nothing Then
					If strSessionTicket <> "" Then
						dscRequestProcessor.EndSession(strSessionTicket)
					End If
					dscRequestProcessor.CloseConnection()
				End If
			Catch ex As Exception
			End Try
			Cursor.Current = Cursors.Default
			Me.Text = strOldCaption
		End Try

	End Sub

#End Region

End Class
