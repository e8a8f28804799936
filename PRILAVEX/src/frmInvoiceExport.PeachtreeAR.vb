' Exports one invoice-export batch as two comma-separated text files. The first lists invoice
' distribution lines and the second lists the bill-to customers. The helper asks a remote invoice
' service for a seven-table DataSet and names its tables by position. It writes the transaction
' file from the credit/debit and detail tables, then reuses the same writer variable for the
' customer file. The link handlers open the batch form, or ask for a folder and pass it to
' CreateFile to rebuild the files. Option Compare Text makes string tests such as the empty-code
' checks ignore case.
Option Compare Text

Imports System.Windows.Forms
Imports BridaLin
Imports Microsoft.VisualBasic.PowerPacks

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Export.Html
Imports GrapeCity.ActiveReports.Export.Excel
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Data
Imports GrapeCity.ActiveReports.Export.Word
Imports GrapeCity.ActiveReports.Extensibility
Imports GrapeCity.ActiveReports.Extensibility.Data
Imports GrapeCity.ActiveReports.Export.Xml

Partial Public Class frmInvoiceExport
    Inherits frmTFBase
#Region "Form Level Code"
#End Region
#Region "Helper Code"
    ''' <summary>
    ''' Writes the transaction file completely, then the customer file, from a single DataSet fetch.
    ''' Any exception goes back to the caller after Finally has closed the open writer and disposed
    ''' the DataSet.
    ''' </summary>
    Private Sub CreateFile_PeachtreeCSV_ARInvoices(ByVal intInvoiceExportID As Integer, ByVal strOutputFileNameTransactions As String, ByVal strOutputFileNameCustomers As String)
        Dim objOutputFile As System.IO.StreamWriter
        Dim dsData As DataSet
        Dim drSource As DataRow

        Try
            ' Every field written below is wrapped in double quotes and separated by commas.
            Dim strComma As String = ","
            Dim strQuote As String = Chr(34)
            ' The service returns its tables in a fixed order, and the names below are given by
            ' index. Every later Select by table name therefore depends on that order, and a
            ' DataSet with fewer than seven tables throws here.
            dsData = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).CreateInvoiceExportFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, pobjUser.UserName)
            With dsData
                .Tables(0).TableName = "InvoiceExports"
                .Tables(1).TableName = "InvoiceExportDetails"
                .Tables(2).TableName = "CreditAccounts"
                .Tables(3).TableName = "DebitAccounts"
                .Tables(4).TableName = "InvoiceCreditDebits"
                .Tables(5).TableName = "BillToContacts"
                .Tables(6).TableName = "Invoices"
            End With

            ' StreamWriter with only a path overwrites any existing file rather than appending.
            objOutputFile = New System.IO.StreamWriter(strOutputFileNameTransactions)
            Dim strLine As String
            Dim strContactCode As String
            Dim strInvoiceDate As String
            Dim strInvoiceNumber As String
            Dim intBillToContactID As Integer
            Dim drDestination As DataRow
            Dim intCount2 As Integer
            Dim intDistributionNumber As Integer
            Dim aryRows() As DataRow
            Dim i As Integer

            ' The header has 13 columns, and each detail line written in the loop must emit
            ' exactly 13 quoted fields in the same order.
            strLine = strQuote & "Customer ID" & strQuote & strComma
            strLine = strLine & strQuote & "Invoice/CM #" & strQuote & strComma
            strLine = strLine & strQuote & "Date" & strQuote & strComma
            strLine = strLine & strQuote & "Date Due" & strQuote & strComma
            strLine = strLine & strQuote & "Accounts Receivable Account" & strQuote & strComma
            strLine = strLine & strQuote & "Quantity" & strQuote & strComma
            strLine = strLine & strQuote & "Description" & strQuote & strComma
            strLine = strLine & strQuote & "G/L Account" & strQuote & strComma
            strLine = strLine & strQuote & "Unit Price" & strQuote & strComma
            strLine = strLine & strQuote & "Amount" & strQuote & strComma
            strLine = strLine & strQuote & "Number Of Distributions" & strQuote & strComma
            strLine = strLine & strQuote & "Invoice/CM Distribution" & strQuote & strComma
            strLine = strLine & strQuote & "Tax Type" & strQuote
            objOutputFile.WriteLine(strLine)
            ' Each InvoiceCreditDebits row is one invoice/debit/credit combination. The lookups
            ' below take element (0), so a missing invoice or contact throws
            ' IndexOutOfRangeException and aborts the export.
            For Each drSource In dsData.Tables("InvoiceCreditDebits").Rows
                drDestination = dsData.Tables("Invoices").Select("InvoiceID=" & drSource("InvoiceID"))(0)
                ' ShortDate follows the current culture, so the date text differs between
                ' machines.
                strInvoiceDate = FormatDateTime(CDate(drDestination("InvoiceDate")), DateFormat.ShortDate)
                strInvoiceNumber = CStr(drDestination("InvoiceNumber"))
                intBillToContactID = CInt(drDestination("BillToContactID"))
                drDestination = dsData.Tables("BillToContacts").Select("ContactID=" & CStr(intBillToContactID))(0)
                ' A non-empty ExportContactCode overrides ContactCode. The customer file applies
                ' the same rule, so Customer ID matches across both files.
                If Nz(drDestination("ExportContactCode")) = "" Then
                    strContactCode = CStr(drDestination("ContactCode"))
                Else
                    strContactCode = CStr(drDestination("ExportContactCode"))
                End If

                intCount2 = dsData.Tables("InvoiceExportDetails").Select("InvoiceID=" & drSource("InvoiceID") & " AND DebitAccount='" & drSource("DebitAccount") & "' AND CreditAccount='" & drSource("CreditAccount") & "'").Length

                ' Numbering restarts for each credit/debit pair. With three matching details, each
                ' line shows 3 as the count and 1, 2, 3 as the distribution.
                intDistributionNumber = 1
                aryRows = dsData.Tables("InvoiceExportDetails").Select("InvoiceID=" & drSource("InvoiceID") & " AND DebitAccount='" & drSource("DebitAccount") & "' AND CreditAccount='" & drSource("CreditAccount") & "'")
                For i = 0 To aryRows.Length - 1
                    drDestination = aryRows(i)

                    strLine = strQuote & strContactCode & strQuote & strComma
                    strLine = strLine & strQuote & strInvoiceNumber & strQuote & strComma
                    strLine = strLine & strQuote & strInvoiceDate & strQuote & strComma
                    ' Date Due is written as an empty quoted field.
                    strLine = strLine & strQuote & strQuote & strComma
                    strLine = strLine & strQuote & drSource("DebitAccount") & strQuote & strComma
                    ' Quantity is always 1, so Unit Price and Amount carry the same value.
                    strLine = strLine & strQuote & "1" & strQuote & strComma
                    ' Embedded quotes are doubled so the memo stays one CSV field; a memo of 5"
                    ' pipe becomes 5"" pipe.
                    strLine = strLine & strQuote & Replace(Nz(drDestination("MemoText")), strQuote, strQuote & strQuote) & strQuote & strComma
                    strLine = strLine & strQuote & drSource("CreditAccount") & strQuote & strComma
                    ' The detail amount is sign-flipped for both Unit Price and Amount; a detail
                    ' Amount of 125.50 is written as -125.5.
                    strLine = strLine & strQuote & ((-1) * drDestination("Amount")) & strQuote & strComma
                    strLine = strLine & strQuote & ((-1) * drDestination("Amount")) & strQuote & strComma
                    ' Every line of one pair repeats the same total count, while the next field
                    ' increases.
                    strLine = strLine & strQuote & CStr(intCount2) & strQuote & strComma
                    strLine = strLine & strQuote & CStr(intDistributionNumber) & strQuote & strComma
                    strLine = strLine & strQuote & "1" & strQuote
                    objOutputFile.WriteLine(strLine)
                    intDistributionNumber = intDistributionNumber + 1
                Next i
            Next drSource
            ' The first file is closed here because the variable is reassigned next. Finally only
            ' closes the writer the variable currently holds.
            objOutputFile.Flush()
            objOutputFile.Close()

            ' The customer file has 11 columns, with one row per BillToContacts row in the
            ' DataSet.
            objOutputFile = New System.IO.StreamWriter(strOutputFileNameCustomers)
            strLine = strQuote & "Customer ID" & strQuote & strComma
            strLine = strLine & strQuote & "Customer Name" & strQuote & strComma
            strLine = strLine & strQuote & "Inactive" & strQuote & strComma
            strLine = strLine & strQuote & "Bill to Address-Line One" & strQuote & strComma
            strLine = strLine & strQuote & "Bill to City" & strQuote & strComma
            strLine = strLine & strQuote & "Bill to State" & strQuote & strComma
            strLine = strLine & strQuote & "Bill to Zip" & strQuote & strComma
            strLine = strLine & strQuote & "Bill to Country" & strQuote & strComma
            strLine = strLine & strQuote & "Telephone 1" & strQuote & strComma
            strLine = strLine & strQuote & "Telephone 2" & strQuote & strComma
            strLine = strLine & strQuote & "Fax Number" & strQuote
            objOutputFile.WriteLine(strLine)
            For Each drSource In dsData.Tables("BillToContacts").Rows
                If Nz(drSource("ExportContactCode")) = "" Then
                    strLine = strQuote & drSource("ContactCode") & strQuote & strComma
                Else
                    strLine = strQuote & drSource("ExportContactCode") & strQuote & strComma
                End If
                ' A null BillingAddressIsPhysical counts as True. Physical contact fields are used
                ' then, and the ContactBilling fields otherwise.
                If CBool(Nz(drSource("BillingAddressIsPhysical"), True)) = True Then
                    strLine = strLine & strQuote & drSource("ContactName") & strQuote & strComma
                    ' Inactive is always FALSE.
                    strLine = strLine & strQuote & "FALSE" & strQuote & strComma
                    ' Line breaks in the street become spaces so a multi-line address stays on one
                    ' CSV row.
                    strLine = strLine & strQuote & Replace(Nz(drSource("ContactStreet")), vbCrLf, " ") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactCity") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactState") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactZip") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactCountry") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactPhone") & strQuote & strComma
                    ' ContactWATTS fills the Telephone 2 column; the billing branch below uses
                    ' ContactBillingWATTS the same way.
                    strLine = strLine & strQuote & drSource("ContactWATTS") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactFax") & strQuote & strComma
                Else
                    ' Same column order as the physical branch, drawn from the ContactBilling
                    ' fields.
                    strLine = strLine & strQuote & drSource("ContactBillingName") & strQuote & strComma
                    strLine = strLine & strQuote & "FALSE" & strQuote & strComma
                    strLine = strLine & strQuote & Replace(Nz(drSource("ContactBillingStreet")), vbCrLf, " ") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingCity") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingState") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingZip") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingCountry") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingPhone") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingWATTS") & strQuote & strComma
                    strLine = strLine & strQuote & drSource("ContactBillingFax") & strQuote & strComma
                End If
                objOutputFile.WriteLine(strLine)
            Next drSource
            objOutputFile.Flush()
            objOutputFile.Close()

        Catch objException As System.Exception
            ' The failure is passed on to the caller; the cleanup in Finally still runs first.
            Throw objException
        Finally
            ' On success the writer is already closed and closing again does nothing. On failure
            ' this releases whichever of the two files was open.
            If Not objOutputFile Is Nothing Then objOutputFile.Close()
            objOutputFile = Nothing
            If Not dsData Is Nothing Then
                dsData.Dispose()
            End If
            drSource = Nothing
        End Try
    End Sub
#End Region
#Region "Form Event Code"
    ''' <summary>
    ''' Opens the batch form as an MDI child for the batch ID in the text box. Non-numeric text
    ''' makes CInt throw, which ShowErrorMsg reports.
    ''' </summary>
    Private Sub lnkInvoiceExportBatch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInvoiceExportBatch.LinkClicked
        Try
            With New frmInvoiceExportBatch
                .InvoiceExportBatchID = CInt(txtInvoiceExportBatchID.Text)
                .MdiParent = pfrmMDIMain
                .Show()
            End With

        Catch objException As System.Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the export files for this form's export ID in a folder the user picks, then reports
    ''' the file names.
    ''' </summary>
    Private Sub lnkRecreateFile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRecreateFile.LinkClicked
        Dim strFilePath As String
        Dim aryFileNames() As String
        Dim strFileName As String
        Dim strFileNames As String
        Dim blnMultipleFiles As Boolean
        Dim result As System.Windows.Forms.DialogResult

        Try
            result = dlgSaveFolder.ShowDialog(pfrmMDIMain)
            Select Case result
                Case DialogResult.OK
                    strFilePath = dlgSaveFolder.SelectedPath
                ' Cancel ends the handler before any file is written.
                Case DialogResult.Cancel
                    Exit Sub
            End Select

            ' CreateFile returns an array of file names that may contain empty entries.
            aryFileNames = CreateFile(mintInvoiceExportID, strFilePath, False)
            ' Non-empty names are joined with commas, and the plural flag is set once a second
            ' name is added; {"a.csv","","b.csv"} gives "a.csv,b.csv" and plural wording.
            For Each strFileName In aryFileNames
                If strFileName <> "" Then
                    If strFileNames = "" Then
                        strFileNames = strFileName
                        blnMultipleFiles = False
                    Else
                        strFileNames = strFileNames & "," & strFileName
                        blnMultipleFiles = True
                    End If
                End If
            Next
            ' Picks singular or plural wording from blnMultipleFiles.
            MsgBox(IIf(blnMultipleFiles = True, "The files ", "The file ") & strFileNames & IIf(blnMultipleFiles = True, " were ", " was ") & "created successfully.", , pstrMsgBoxTitle)

        Catch objException As System.Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub
#End Region
End Class
