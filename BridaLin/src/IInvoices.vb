Imports System.Data

''' <summary>
''' Every member takes RequestSettings first, then the company and subscriber IDs. Both IDs are
''' Integer, so swapping them still compiles. Keep this order when adding members.
''' </summary>
Public Interface IInvoices

    ''' <summary>
    ''' Each overload below adds one Integer filter just before strUserName: the load group,
    ''' then the load ID, then the closeout-from invoice. A further filter needs a new overload
    ''' so that existing calls still bind.
    ''' </summary>
    Function GetLoadInvoicesToCloseout(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal intPRODateFromInt As Integer, ByVal intPRODateToInt As Integer, ByVal bCharges As Boolean, ByVal bCosts As Boolean, ByVal intPaymentStatusID As Integer, ByVal intLoadStatusID As Integer, ByVal intAuditBatchGroupID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' This overload adds intLoadGroupID after intAuditBatchGroupID. No parameter in the four
    ''' overloads is Optional, so the compiler chooses one purely by argument count: 13 arguments
    ''' for the first overload, 14 here, 15 with intLoadID and 16 with intCloseoutFromInvoiceID. A
    ''' call with one Integer too many binds to a wider overload instead of failing to compile.
    ''' </summary>
    Function GetLoadInvoicesToCloseout(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal intPRODateFromInt As Integer, ByVal intPRODateToInt As Integer, ByVal bCharges As Boolean, ByVal bCosts As Boolean, ByVal intPaymentStatusID As Integer, ByVal intLoadStatusID As Integer, ByVal intAuditBatchGroupID As Integer, ByVal intLoadGroupID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' This overload adds intLoadID after intLoadGroupID and takes 15 arguments. An implementing
    ''' class must supply a body for every one of the four overloads. The interface cannot make one
    ''' overload delegate to another, so each filter must be handled consistently in each body.
    ''' </summary>
    Function GetLoadInvoicesToCloseout(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal intPRODateFromInt As Integer, ByVal intPRODateToInt As Integer, ByVal bCharges As Boolean, ByVal bCosts As Boolean, ByVal intPaymentStatusID As Integer, ByVal intLoadStatusID As Integer, ByVal intAuditBatchGroupID As Integer, ByVal intLoadGroupID As Integer, ByVal intLoadID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' This is the widest overload, at 16 arguments. Its PRO date bounds are Integers like every
    ''' other date in this interface, and it takes no intTimeZoneOffset. Its three trailing filters
    ''' are adjacent Integers, so swapping intLoadGroupID, intLoadID and intCloseoutFromInvoiceID
    ''' still compiles.
    ''' </summary>
    Function GetLoadInvoicesToCloseout(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal intPRODateFromInt As Integer, ByVal intPRODateToInt As Integer, ByVal bCharges As Boolean, ByVal bCosts As Boolean, ByVal intPaymentStatusID As Integer, ByVal intLoadStatusID As Integer, ByVal intAuditBatchGroupID As Integer, ByVal intLoadGroupID As Integer, ByVal intLoadID As Integer, ByVal intCloseoutFromInvoiceID As Integer, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' strFirstInvoiceNumber is a String, so invoice numbers need not be numeric. The ID array
    ''' is passed ByVal, but an array is a reference type, so an implementation can still change
    ''' its elements.
    ''' </summary>
    Function CreateInvoiceBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strInvoiceType As String, ByVal intInvoiceDate As Integer, ByVal intLoadInvoiceIDs() As Integer, ByVal bGroupByBillToAgent As Boolean, ByVal strFirstInvoiceNumber As String, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' intIsPrinted is an Integer rather than a Boolean, so it can carry more than two values.
    ''' Amounts and balances are Decimal, which avoids binary rounding on money.
    ''' </summary>
    Function GetInvoices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intInvoiceBatchID As Integer, ByVal bReturnCharges As Boolean, ByVal bReturnCosts As Boolean, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intInvoiceDateFrom As Integer, ByVal intInvoiceDateTo As Integer, ByVal strInvoiceNumber As String, ByVal decInvoiceAmount As Decimal, ByVal decInvoiceBalance As Decimal, ByVal bBalanceDueOnly As Boolean, ByVal intIsPrinted As Integer, ByVal intLoadID As Integer, ByVal strPRONumber As String, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' SaveInvoice returns an Int32 rather than a DataSet, as do every Save member,
    ''' CreateInvoiceExportBatch, both print-batch creators and GetNextCheckNumber. The interface
    ''' does not say what that Int32 holds, so callers depend on the implementation for its meaning.
    ''' intInvoiceID is also passed in, alongside the bill-to contact and intMessageReferenceID.
    ''' </summary>
    Function SaveInvoice(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intBillToContactID As Integer, ByVal strInvoiceNumber As String, ByVal decInvoiceAmount As Decimal, ByVal intMessageReferenceID As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' GetInvoice has the single-record shape also used by GetInvoiceBatch, GetAPTransaction,
    ''' GetAPTransactionBatch, GetARTransaction and GetInvoiceExport: one Integer ID, then
    ''' bReturnAllTables, then strUserName. The two print-batch getters take no bReturnAllTables.
    ''' </summary>
    Function GetInvoice(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' The parameter types here match GetInvoice position for position. Calling the wrong one of
    ''' the two compiles, and the batch ID is then passed where an invoice ID is expected.
    ''' </summary>
    Function GetInvoiceBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceBatchID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetInvoiceBatches, FindInvoiceExports, FindAPTransactions and FindARTransactions take
    ''' intTimeZoneOffset alongside their date filters. GetInvoices and
    ''' GetLoadInvoicesToCloseout take date ranges without one.
    ''' </summary>
    Function GetInvoiceBatches(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceBatchID As Integer, ByVal bReturnCharges As Boolean, ByVal bReturnCosts As Boolean, ByVal intInvoiceID As Integer, ByVal intBillToContactID As Integer, ByVal strInvoiceNumber As String, ByVal intCreatedDateFrom As Integer, ByVal intCreatedDateTo As Integer, ByVal intTimeZoneOffset As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' Every Delete, Update and Remove member returns Boolean, as does VoidAPTransaction. Most
    ''' Delete members, including this one, take a single Integer ID before strUserName.
    ''' DeleteInvoicePrintBatch's second overload and DeleteAPTransactionPrintBatch take two IDs.
    ''' </summary>
    Function DeleteInvoice(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' DeleteInvoiceBatch has the same parameter types as DeleteInvoice, so a call to the wrong one
    ''' still compiles. The batch ID is then treated as an invoice ID, or the invoice ID as a batch
    ''' ID.
    ''' </summary>
    Function DeleteInvoiceBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceBatchID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' The AR members filter on a bill-to contact, and their AP counterparts filter on an agent
    ''' contact. This holds for GetOpenAPTransactions, the Save members and the two Find members.
    ''' </summary>
    Function GetOpenARTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' strInvoiceType is a free String here and in CreateInvoiceBatch, GetInvoiceLoadInvoices and
    ''' GetInvoicesToExport. No enum restricts it, so callers of all four must agree on the same
    ''' values. Like GetInvoices, this member filters on both a bill-to and a bill-as contact.
    ''' </summary>
    Function GetOpenInvoices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strInvoiceType As String, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetInvoiceLoadInvoices takes a single intInvoiceID together with the same strInvoiceType
    ''' String. The type value must therefore match whatever the other type-taking members accept.
    ''' </summary>
    Function GetInvoiceLoadInvoices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strInvoiceType As String, ByVal intInvoiceID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' The second overload adds intCreditCardID before strUserName. SaveAPTransaction has no
    ''' matching overload.
    ''' </summary>
    Function SaveARTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionID As Integer, ByVal intBillToContactID As Integer, ByVal intTransactionDate As Integer, ByVal strReceiptType As String, ByVal strReceiptNumber As String, ByVal strMemoReason As String, ByVal intReceiptDate As Integer, ByVal decReceiptAmount As Decimal, ByVal intOriginalARTransactionID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intBankAccountID As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' This overload takes 16 arguments against 15 for the first, so argument count alone selects
    ''' it. intOriginalARTransactionID, intLoadInvoiceID, intBankAccountID and intCreditCardID are
    ''' adjacent Integers, so a positional call that swaps any two still compiles.
    ''' </summary>
    Function SaveARTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionID As Integer, ByVal intBillToContactID As Integer, ByVal intTransactionDate As Integer, ByVal strReceiptType As String, ByVal strReceiptNumber As String, ByVal strMemoReason As String, ByVal intReceiptDate As Integer, ByVal decReceiptAmount As Decimal, ByVal intOriginalARTransactionID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intBankAccountID As Integer, ByVal intCreditCardID As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' The detail ID comes first and the parent intARTransactionID second. Both are Integer, so
    ''' reversing them compiles. The amount is named decPaymentAmount even on the AR side, where the
    ''' header member uses decReceiptAmount. The shape matches SaveAPTransactionDetail exactly.
    ''' </summary>
    Function SaveARTransactionDetail(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionDetailID As Integer, ByVal intARTransactionID As Integer, ByVal intInvoiceID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intGLCodeID As Integer, ByVal decPaymentAmount As Decimal, ByVal intPostDate As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' DeleteARTransaction and DeleteARTransactionDetail have identical parameter types. Which
    ''' record is targeted depends only on which method is named.
    ''' </summary>
    Function DeleteARTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' DeleteARTransactionDetail takes the detail ID alone, with no parent transaction ID.
    ''' </summary>
    Function DeleteARTransactionDetail(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionDetailID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' The contact parameter is spelled intAgentoContactID here, unlike intAgentContactID
    ''' elsewhere. A call using named arguments must use this exact spelling.
    ''' </summary>
    Function GetOpenAPTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAgentoContactID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetAPTransaction follows the single-record shape: one ID, then bReturnAllTables.
    ''' </summary>
    Function GetAPTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetAPTransactions and GetARTransactions have identical parameter types: a load invoice ID
    ''' and bHasRemainingBalance. Calling the wrong side's member compiles without error.
    ''' </summary>
    Function GetAPTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal bHasRemainingBalance As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' FindAPTransactions and FindARTransactions are the only members of this interface without
    ''' strUserName. Payment numbers are Strings, both singly and as a From/To range.
    ''' intIsVoided and intIsPrinted are Integer rather than Boolean.
    ''' </summary>
    Function FindAPTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionID As Integer, ByVal intAgentContactID As Integer, ByVal strAgentContactName As String, ByVal strPaymentNumber As String, ByVal strPaymentNumberFrom As String, ByVal strPaymentNumberTo As String, ByVal intPaymentDate As Integer, ByVal intPaymentDateFrom As Integer, ByVal intPaymentDateTo As Integer, ByVal decPaymentAmount As Decimal, ByVal intIsVoided As Integer, ByVal intIsPrinted As Integer, ByVal intCreatedDate As Integer, ByVal intTimeZoneOffset As Integer) As System.Data.DataSet
    ''' <summary>
    ''' GetAPTransactionDetails takes both an invoice ID and a load invoice ID as adjacent Integers,
    ''' in the same order as GetARTransactionDetails.
    ''' </summary>
    Function GetAPTransactionDetails(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' The export query for AP details is keyed by an AP transaction batch ID.
    ''' </summary>
    Function GetAPTransactionDetailsToExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionBatchID As Integer, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' GetARTransactions is the AR counterpart of GetAPTransactions, with the same parameter list.
    ''' </summary>
    Function GetARTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal bHasRemainingBalance As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetARTransactionDetails has the same parameters as GetAPTransactionDetails.
    ''' </summary>
    Function GetARTransactionDetails(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' Its batch parameter is named intAPTransactionBatchID, as in the AP export member and
    ''' GetInvoicesToExport. Named-argument calls must use that name on the AR side too.
    ''' </summary>
    Function GetARTransactionDetailsToExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionBatchID As Integer, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' Check numbers are Int32 here and in UpdateAPTransactionPrintBatch, GetNextCheckNumber
    ''' and SaveBankAccount. Widening one means widening all of them. Grouping is a free-text
    ''' strGroupBy here, while CreateInvoiceBatch uses the Boolean bGroupByBillToAgent.
    ''' </summary>
    Function CreateAPTransactionBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strPaymentType As String, ByVal intBeginningCheckNumber As Integer, ByVal intCheckDate As Integer, ByVal intBankAccountID As Integer, ByVal intInvoiceIDs() As Integer, ByVal strGroupBy As String, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetAPTransactionBatch returns a DataSet for one batch ID, with bReturnAllTables as in the
    ''' other single-record getters.
    ''' </summary>
    Function GetAPTransactionBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionBatchID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' DeleteAPTransactionBatch takes only the batch ID.
    ''' </summary>
    Function DeleteAPTransactionBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionBatchID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' SaveAPTransaction mirrors the first SaveARTransaction position for position over 15
    ''' arguments. It swaps in the agent contact for the bill-to contact and payment fields for
    ''' receipt fields. The payment number is a String here, while CreateAPTransactionBatch takes an
    ''' Integer check number.
    ''' </summary>
    Function SaveAPTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionID As Integer, ByVal intAgentContactID As Integer, ByVal intTransactionDate As Integer, ByVal strPaymentType As String, ByVal strPaymentNumber As String, ByVal strMemoReason As String, ByVal intPaymentDate As Integer, ByVal decPaymentAmount As Decimal, ByVal intOriginalAPTransactionID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intBankAccountID As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' SaveAPTransactionDetail has the same parameter types as SaveARTransactionDetail. As there,
    ''' the detail ID precedes the parent transaction ID.
    ''' </summary>
    Function SaveAPTransactionDetail(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionDetailID As Integer, ByVal intAPTransactionID As Integer, ByVal intInvoiceID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intGLCodeID As Integer, ByVal decPaymentAmount As Decimal, ByVal intPostDate As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' DeleteAPTransaction has the same parameter types as VoidAPTransaction and
    ''' DeleteAPTransactionDetail. Only the member name separates a delete from a void.
    ''' </summary>
    Function DeleteAPTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' DeleteAPTransactionDetail takes the detail ID alone.
    ''' </summary>
    Function DeleteAPTransactionDetail(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionDetailID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' GetInvoicesToExport combines the shared strInvoiceType String with an AP transaction batch
    ''' ID.
    ''' </summary>
    Function GetInvoicesToExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strInvoiceType As String, ByVal intAPTransactionBatchID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' CreateInvoiceExportBatch takes no ID of its own and returns an Int32. CreateInvoiceExports,
    ''' FindInvoiceExports and DeleteInvoiceExportBatch each take an intInvoiceExportBatchID.
    ''' </summary>
    Function CreateInvoiceExportBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' The return type is written as plain DataSet and resolves through Imports System.Data to the
    ''' same System.Data.DataSet used elsewhere. This member takes an export ID, not an export batch
    ''' ID.
    ''' </summary>
    Function CreateInvoiceExportFile(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' DeleteInvoiceExportBatch and DeleteInvoiceExport share identical parameter types. Choosing
    ''' the batch or the single export depends only on the member name.
    ''' </summary>
    Function DeleteInvoiceExportBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportBatchID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' DeleteInvoiceExport removes at the single-export level, keyed by intInvoiceExportID.
    ''' </summary>
    Function DeleteInvoiceExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Four Integer arrays are passed by position: AP invoices, AP transaction details, AR
    ''' invoices, AR transaction details. They share one type, so passing two in swapped order
    ''' still compiles.
    ''' </summary>
    Function CreateInvoiceExports(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportBatchID As Integer, ByVal strExportType As String, ByVal intAPInvoiceIDs() As Integer, ByVal intAPTransactionDetailIDs() As Integer, ByVal intARInvoiceIDs() As Integer, ByVal intARTransactionDetailIDs() As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' strExportStatus is a free String, shared with UpdateInvoiceExportDetail, so both members
    ''' must agree on its values. The file name is passed as a String.
    ''' </summary>
    Function UpdateInvoiceExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportID As Integer, ByVal strExportStatus As String, ByVal strExportFileName As String, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' The export ID and the detail ID are adjacent Integers, so reversing them compiles.
    ''' </summary>
    Function UpdateInvoiceExportDetail(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportID As Integer, ByVal intInvoiceExportDetailID As Integer, ByVal strExportStatus As String, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' FindInvoiceExports pairs its export date range with intTimeZoneOffset. Unlike the two Find
    ''' transaction members, it still takes strUserName.
    ''' </summary>
    Function FindInvoiceExports(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportBatchID As Integer, ByVal intInvoiceExportID As Integer, ByVal intExportDateFrom As Integer, ByVal intExportDateTo As Integer, ByVal intTimeZoneOffset As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' GetInvoiceExport follows the single-record shape with bReturnAllTables.
    ''' </summary>
    Function GetInvoiceExport(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceExportID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' Both print-batch creators take an ID array and return Int32. CreateInvoiceBatch and
    ''' CreateAPTransactionBatch return a DataSet instead.
    ''' </summary>
    Function CreateInvoicePrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoiceIDs() As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' This overload takes 5 arguments and the invoice-narrowed one takes 6, so argument count
    ''' selects between them.
    ''' </summary>
    Function DeleteInvoicePrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoicePrintBatchID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' This overload narrows the delete with intInvoiceID. RemoveInvoicePrintBatchIDFromInvoice
    ''' has the same parameter types in the same order, so a call to the wrong one compiles
    ''' without error.
    ''' </summary>
    Function DeleteInvoicePrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoicePrintBatchID As Integer, ByVal intInvoiceID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' RemoveInvoicePrintBatchIDFromInvoice returns Boolean like the delete overload it resembles.
    ''' </summary>
    Function RemoveInvoicePrintBatchIDFromInvoice(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoicePrintBatchID As Integer, ByVal intInvoiceID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' UpdateInvoicePrintBatch takes only the batch ID, with no printed flag and no number.
    ''' </summary>
    Function UpdateInvoicePrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoicePrintBatchID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Neither print-batch getter takes bReturnAllTables.
    ''' </summary>
    Function GetInvoicePrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intInvoicePrintBatchID As Integer, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' This takes AP transaction IDs, while CreateAPTransactionBatch takes invoice IDs in its
    ''' intInvoiceIDs array.
    ''' </summary>
    Function CreateAPTransactionPrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionIDs() As Integer, ByVal strUserName As String) As System.Int32
    ''' <summary>
    ''' The AP print batch has only the delete overload that takes a transaction ID, unlike the
    ''' invoice print batch.
    ''' </summary>
    Function DeleteAPTransactionPrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionPrintBatchID As Integer, ByVal intAPTransactionID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' GetAPTransactionPrintBatch takes only the print batch ID.
    ''' </summary>
    Function GetAPTransactionPrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionPrintBatchID As Integer, ByVal strUserName As String) As System.Data.DataSet
    ''' <summary>
    ''' Unlike UpdateInvoicePrintBatch, this takes a printed flag and a starting check number.
    ''' </summary>
    Function UpdateAPTransactionPrintBatch(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionPrintBatchID As Integer, ByVal bMarkAsPrinted As Boolean, ByVal intBeginningCheckNumber As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' No AR counterpart to VoidAPTransaction appears here. FindAPTransactions has an intIsVoided
    ''' filter, while FindARTransactions has none.
    ''' </summary>
    Function VoidAPTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAPTransactionID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' FindARTransactions mirrors FindAPTransactions with receipt fields in place of payment
    ''' fields. It omits intIsVoided and intIsPrinted, so it takes 15 arguments against 17.
    ''' </summary>
    Function FindARTransactions(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionID As Integer, ByVal intBillToContactID As Integer, ByVal strBillToContactName As String, ByVal strReceiptNumber As String, ByVal strReceiptNumberFrom As String, ByVal strReceiptNumberTo As String, ByVal intReceiptDate As Integer, ByVal intReceiptDateFrom As Integer, ByVal intReceiptDateTo As Integer, ByVal decReceiptAmount As Decimal, ByVal intCreatedDate As Integer, ByVal intTimeZoneOffset As Integer) As System.Data.DataSet
    ''' <summary>
    ''' GetARTransaction follows the single-record shape with bReturnAllTables.
    ''' </summary>
    Function GetARTransaction(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intARTransactionID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As System.Data.DataSet

    ''' <summary>
    ''' The next check number is requested per bank account, matching the intNextCheckNumber
    ''' that SaveBankAccount accepts per account.
    ''' </summary>
    Function GetNextCheckNumber(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBankAccountID As Integer, ByVal strUserName As String) As System.Int32

End Interface
