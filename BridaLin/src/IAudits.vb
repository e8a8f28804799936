' Declares the audit operations that a service exposes for loads, load invoices, audit charges,
' audit batches and batch groups. Every member takes a RequestSettings dictionary first and the
' company and subscriber IDs next, so each call carries its own context and its own company and
' subscriber scope. Reads return DataSets, most writes return an Int32, and deletes return
' Boolean. The batching members are linked by ID: audit IDs go in as Int32 arrays, and the
' resulting batch and batch-group IDs are what the later get, delete and invoice calls take. Dates
' travel as Int32 values, and the date-range searches add intTimeZoneOffset.
Imports System.Data
Imports System.Collections
Public Interface IAudits
    'EDI**************************************************************************************************
    Function ProcessImportedLoad(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSImportedLoad As DataSet, ByVal intLoadGroupID As Integer, ByVal strOptions As String, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Overload that identifies the load and invoice by key and returns an Int32 array, not a
    ''' single value.
    ''' </summary>
    Function AuditLoadInvoice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal intLoadInvoiceID As Int32, ByVal strUserName As String) As Int32()
    ''' <summary>
    ''' Overload that takes the load as a DataSet plus a screen ID and hands back a DataSet. It
    ''' differs from the key-based form in the types of its fourth and fifth parameters, which is
    ''' how calls are resolved.
    ''' </summary>
    Function AuditLoadInvoice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSLoad As DataSet, ByVal intLoadInvoiceScreenID As Int32, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Carries four separate Decimal amounts (contract, carrier, benchmark and pay) for one charge,
    ''' keyed by the audit, audit-charge, charge and load-invoice-charge IDs.
    ''' </summary>
    Function SaveAuditCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditID As Int32, ByVal intAuditChargeID As Int32, ByVal intChargeID As Int32, ByVal intLoadInvoiceChargeID As Int32, ByVal decContractChargeAmount As Decimal, ByVal decCarrierChargeAmount As Decimal, ByVal decBenchmarkChargeAmount As Decimal, ByVal decPayChargeAmount As Decimal, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Pay and fund dates are Int32 values, each paired with its own reference-number string.
    ''' </summary>
    Function SaveAuditBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32, ByVal intPayDate As Int32, ByVal strPayReferenceNumber As String, ByVal intFundDate As Int32, ByVal strFundReferenceNumber As String, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' The profile is selected by bill-to and agent contact as of an Int32 valid date.
    ''' </summary>
    Function GetAuditProfile(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBillToContactID As Int32, ByVal intAgentContactID As Int32, ByVal intValidDate As Int32) As DataSet
    ''' <summary>
    ''' Only an upper created-date bound is given, and it is read against intTimeZoneOffset.
    ''' </summary>
    Function GetAuditsToBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBillToContactID As Int32, ByVal intAgentContactID As Int32, ByVal intCreatedDateTo As Int32, ByVal intTimeZoneOffset As Int32) As DataSet
    Function DeleteAudit(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditID As Int32, ByVal strUserName As String) As Boolean
    Function DeleteAuditBatchGroup(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32, ByVal strUserName As String) As Boolean
    Function DeleteAuditBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32, ByVal strUserName As String) As Boolean
    Function DeleteAuditCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditChargeID As Int32, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The audits to group arrive as an Int32 array, and a single Int32 comes back.
    ''' </summary>
    Function CreateAuditBatchGroup(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBillToContactID As Int32, ByVal intAuditIDs() As Int32, ByVal strUserName As String) As Int32

    Function GetAuditBatchGroupCounts(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32) As DataSet
    Function GetAuditBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32) As DataSet
    Function GetAuditBatchExt(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32) As DataSet
    Function GetAuditBatchGroupExt(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32) As DataSet
    ''' <summary>
    ''' Shorter overload with 12 parameters. It has no closed-out filter.
    ''' </summary>
    Overloads Function GetAuditBatchGroups(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32, ByVal intAuditBatchID As Int32, ByVal intBillToContactID As Int32, ByVal decBatchGroupTotal As Decimal, ByVal intPrintedDateFrom As Int32, ByVal intPrintedDateTo As Int32, ByVal intCreatedDateFrom As Int32, ByVal intCreatedDateTo As Int32, ByVal intTimeZoneOffset As Int32) As DataSet
    ''' <summary>
    ''' Same as the 12-parameter overload except that bNotClosedOutOnly sits just before
    ''' intTimeZoneOffset, giving 13 parameters. Calls are told apart by argument count.
    ''' </summary>
    Overloads Function GetAuditBatchGroups(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32, ByVal intAuditBatchID As Int32, ByVal intBillToContactID As Int32, ByVal decBatchGroupTotal As Decimal, ByVal intPrintedDateFrom As Int32, ByVal intPrintedDateTo As Int32, ByVal intCreatedDateFrom As Int32, ByVal intCreatedDateTo As Int32, ByVal bNotClosedOutOnly As Boolean, ByVal intTimeZoneOffset As Int32) As DataSet
    Function AddAuditsToAuditBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32, ByVal intAuditIDs() As Int32, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' bOverrideInvoiceBatchWarning is passed by the caller alongside the batch and audit IDs.
    ''' </summary>
    Function RemoveAuditFromAuditBatch(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchID As Int32, ByVal intAuditID As Int32, ByVal bOverrideInvoiceBatchWarning As Boolean, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Returns a String rather than a Boolean. The PRO number is checked together with its Int32
    ''' date, the bill-to and agent contacts, and the load invoice ID.
    ''' </summary>
    Function CheckForDuplicatePRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadInvoiceID As Int32, ByVal intBillToContactID As Int32, ByVal intAgentContactID As Int32, ByVal strPRONumber As String, ByVal intPRODate As Int32, ByVal strUserName As String) As String
    ''' <summary>
    ''' The invoice date is an Int32, and the first invoice number is a String, not an integer.
    ''' </summary>
    Function CreateAuditBatchGroupInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32, ByVal intInvoiceDate As Int32, ByVal strFirstInvoiceNumber As String, ByVal strUserName As String) As DataSet
    Function GetAuditBatchGroupAudits(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intAuditBatchGroupID As Int32) As DataSet
    Function CancelDuplicateEDILoad(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal strUserName As String) As Boolean
End Interface
