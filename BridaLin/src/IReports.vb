' Declares the reporting contract. It covers finding reports, reading their parameters, grouping
' levels and filter groups, and producing output by export, email, run or data extract. It also
' supplies invoice, AP transaction and web-user report data. A nested enum names the output
' formats, while the producing methods take the format as a plain Integer.
Imports System.Collections


Public Interface IReports

	''' <summary>
	''' With no explicit values, the members number 0 through 6 in order, AdobePDF 0 up to Tif 6.
	''' Reordering or inserting a member changes the Integer behind every later name, including any
	''' format Integer already built from it.
	''' </summary>
	Enum ReportExportFormat
		AdobePDF
		Html
		MSExcel
		Rtf
		ActiveReport
		Txt
		Tif
	End Enum

#Region "Report Methods"

    ''' <summary>
    ''' The two GetReport overloads are chosen by the type of the third argument: a String report
    ''' key here, an Int32 report ID below.
    ''' </summary>
    Function GetReport(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strGenericReportKey As String, strUserName As String) As DataSet
    Function GetReport(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intReportID As Int32, strUserName As String) As DataSet

    Function GetReports(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strCategoryDescription As String, bShowInReportsMenuOnly As Boolean, strUserName As String) As DataSet
    Function GetReportParameters(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intReportID As Int32) As DataSet
    Function GetReportGroupingLevels(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intReportID As Int32) As DataSet
    Function GetReportQueryFilterGroups(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intReportID As Int32) As DataSet
    ''' <summary>
    ''' EmailReport and EmailDataExtract have identical parameter lists, so only the method name
    ''' decides which one runs.
    ''' </summary>
    Function EmailReport(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSParameters As DataSet, strFromAddress As String, strToAddress As String, strCCAddress As String, strBCCAddress As String, strSubject As String, strMessageBody As String, strAttachmentFileName As String, intReportFormat As Integer) As Boolean
    ''' <summary>
    ''' ExportReport returns a String, while ExportReportToByteArray takes the same arguments and
    ''' returns a Byte array.
    ''' </summary>
    Function ExportReport(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSParameters As DataSet, intReportFormat As Integer) As String
    Function ExportReportToByteArray(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSParameters As DataSet, intReportFormat As Integer) As Byte()
    Function RunReport(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSReportInfo As DataSet) As String
    Function RunDataExtract(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSParameters As DataSet) As String
    Function EmailDataExtract(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strReportKey As String, objDSParameters As DataSet, strFromAddress As String, strToAddress As String, strCCAddress As String, strBCCAddress As String, strSubject As String, strMessageBody As String, strAttachmentFileName As String, intReportFormat As Integer) As Boolean
    Function GetLoadInvoiceReportObject(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intLoadInvoiceID As Int32, intInvoiceID As Int32, intInvoicePrintBatchID As Int32) As DataSet

    Function GetInvoiceReportObject(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intInvoicePrintBatchID As Int32) As DataSet

    Function GetAPTransactionReportObject(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intAPTransactionPrintBatchID As Integer) As DataSet

    ''' <summary>
    ''' The command is named by a String, with its parameters in a DataSet and a web login ID
    ''' alongside.
    ''' </summary>
    Function RunWebReportCommand(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strCommandName As String, objDSParams As DataSet, intWebLoginID As Integer) As DataSet
    Function GetWebUserReports(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intWebLoginID As Int32) As DataSet
#End Region

End Interface
