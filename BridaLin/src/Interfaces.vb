''' <summary>
''' Declares two service contracts with no implementation: one for load invoices and one for load
''' orders. The invoice contract covers charges, adjustments, codes, sales reps, PRO numbers,
''' closeouts, bills of lading, tendering and payment status. The order contract covers order items,
''' stop orders, routing, proof-of-delivery updates and dispatch or follow-up lists. Every member
''' takes a RequestSettings dictionary first, and all but the two filter-session reads and
''' GetLoadOrdersToPost then take a company ID and a subscriber ID. Most write and delete members
''' end with the acting user's name, and most reads return a DataSet. Both contracts declare
''' DeleteLoadInvoiceOrders with the same signature, so one VB method can implement both by listing
''' both in its Implements clause.
''' </summary>
Public Interface ILoadInvoices
	''' <summary>
	''' This is the longer of two overloads. Beyond the shorter one, it adds a customer reference
	''' number, charge comments and a GL code ID. VB picks the overload by argument count: 15 here
	''' against 12 in the next line. Monetary and quantity values are Decimal, so unit charge,
	''' quantity and amount are passed separately and none is derived in the contract.
	''' </summary>
	Function SaveLoadInvoiceCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceChargeID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intLoadID As Integer, ByVal intChargeID As Integer, ByVal strCustomerReferenceNumber As String, ByVal strChargeUnits As String, ByVal decUnitCharge As Decimal, ByVal decChargeUnitQuantity As Decimal, ByVal decChargeAmount As Decimal, ByVal strChargeComments As String, ByVal intGLCodeID As Integer, ByVal strUserName As String) As Integer
	''' <summary>
	''' This is the short overload with 12 parameters. It has no reference number, comments or GL
	''' code, so callers that have none of these can omit them.
	''' </summary>
	Function SaveLoadInvoiceCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceChargeID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intLoadID As Integer, ByVal intChargeID As Integer, ByVal strChargeUnits As String, ByVal decUnitCharge As Decimal, ByVal decChargeUnitQuantity As Decimal, ByVal decChargeAmount As Decimal, ByVal strUserName As String) As Integer
	''' <summary>
	''' An adjustment ties a load invoice ID to an audit ID and a charge ID. It also carries a
	''' Decimal amount and a reason ID with a free-text description. The Integer result's meaning is
	''' left to the implementer.
	''' </summary>
	Function SaveLoadInvoiceAdjustment(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceAdjustmentID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intAuditID As Integer, ByVal intChargeID As Integer, ByVal decAdjustmentAmount As Decimal, ByVal intAdjustmentReasonID As Integer, ByVal strAdjustmentDescription As String, ByVal strUserName As String) As Integer
	''' <summary>
	''' bIsRequired is stored per code row alongside the name and value pair. A caller therefore
	''' marks each code separately rather than through the invoice.
	''' </summary>
	Function SaveLoadInvoiceCode(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceCodeID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strCodeName As String, ByVal strCodeValue As String, ByVal bIsRequired As Boolean, ByVal strUserName As String) As Integer
	''' <summary>
	''' The commission is passed as a Decimal percentage for one sales rep on one invoice. The
	''' contract sets no range for it.
	''' </summary>
	Function SaveLoadInvoiceSalesRep(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceSalesRepID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intSalesRepID As Integer, ByVal decCommissionPercentage As Decimal, ByVal strUserName As String) As Integer
	''' <summary>
	''' Deletes take only the row key plus company, subscriber and user. Like most deletes here, it
	''' reports its outcome as a Boolean.
	''' </summary>
	Function DeleteLoadInvoice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strUserName As String) As Boolean
	Function DeleteLoadInvoiceCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceChargeID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This delete's key parameter is named intContactSalesRepID. SaveLoadInvoiceSalesRep names its
	''' key intLoadInvoiceSalesRepID.
	''' </summary>
	Function DeleteLoadInvoiceSalesRep(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactSalesRepID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This delete is keyed by load ID, not by an invoice ID. ILoadOrders declares the identical
	''' signature.
	''' </summary>
	Function DeleteLoadInvoiceOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This overload returns the invoices for a load, identified by load ID alone.
	''' </summary>
	Function GetLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer) As DataSet
	''' <summary>
	''' This overload adds a strLoadInvoices string argument. VB chooses it over the four-argument
	''' form because it has five arguments.
	''' </summary>
	Function GetLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal strLoadInvoices As String) As DataSet
	Function GetLoadInvoice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer) As DataSet
	''' <summary>
	''' Unlike most reads, this takes no company or subscriber ID. It takes only a Long
	''' filter-session ID, so the scope must come from whatever that session holds.
	''' GetFilteredLoadOrders uses the same pattern.
	''' </summary>
	Function GetFilteredLoadInvoices(ByVal RequestSettings As IDictionary, ByVal lngFilterSessionID As Long) As DataSet
	Function GetLoadInvoiceCharges(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer) As DataSet
	''' <summary>
	''' This is a multi-criteria search over invoice, load, PRO, amount, contacts, payment and
	''' bill-to address fields. The PRO date range bounds are Integer rather than Date, so callers
	''' must pass the Integer form the implementation expects.
	''' </summary>
	Function FindLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intLoadID As Integer, ByVal strLoadInvoiceType As String, ByVal strPRONumber As String, ByVal datPRODateFrom As Integer, ByVal datPRODateTo As Integer, ByVal decLoadInvoiceAmount As Decimal, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal strMethodOfPayment As String, ByVal intPaymentTerms As Integer, ByVal strInvoiceStatus As String, ByVal strBillToName As String, ByVal strBillToAttention As String, ByVal strBillToStreet As String, ByVal strBillToCity As String, ByVal strBillToState As String, ByVal strBillToZip As String, ByVal strBillToCountry As String) As DataSet
	''' <summary>
	''' The customer and carrier rate-history reads have identical parameter shapes. They differ
	''' only in that this one takes a bill-to contact ID and the next takes an agent contact ID. The
	''' date bounds are Integer, and the lane is given as pickup and dropoff city, state, country
	''' and zip, narrowed by service mode and equipment type IDs.
	''' </summary>
	Function GetCustomerRateHistory(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillToContactID As Integer, ByVal intPRODateFrom As Integer, ByVal intPRODateTo As Integer, ByVal strPickupCity As String, ByVal strPickupState As String, ByVal strPickupCountry As String, ByVal strPickupZip As String, ByVal strDropoffCity As String, ByVal strDropoffState As String, ByVal strDropoffCountry As String, ByVal strDropoffZip As String, ByVal intServiceModeID As Integer, ByVal intEquipmentTypeID As Integer) As DataSet
	''' <summary>
	''' This is the carrier-side twin of GetCustomerRateHistory, keyed by the agent contact ID.
	''' </summary>
	Function GetCarrierRateHistory(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAgentContactID As Integer, ByVal intPRODateFrom As Integer, ByVal intPRODateTo As Integer, ByVal strPickupCity As String, ByVal strPickupState As String, ByVal strPickupCountry As String, ByVal strPickupZip As String, ByVal strDropoffCity As String, ByVal strDropoffState As String, ByVal strDropoffCountry As String, ByVal strDropoffZip As String, ByVal intServiceModeID As Integer, ByVal intEquipmentTypeID As Integer) As DataSet
	''' <summary>
	''' This returns a DataSet rather than the String that GetNewContactAgentPRONumber returns. It
	''' takes the whole load as a DataSet, a PRO number type string and a bill-as contact ID.
	''' </summary>
	Function GetNewPRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDSLoad As DataSet, ByVal strPRONumberType As String, ByVal intBillAsContactID As Integer) As DataSet
	''' <summary>
	''' This is the first of four overloads, with 5 parameters. The others take 7, 10 and 13, so
	''' each call resolves by argument count. This is the only one with no user name.
	''' </summary>
	Function GetNewContactAgentPRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer) As String
	''' <summary>
	''' This overload adds only an origin zip and the user name, for 7 parameters.
	''' </summary>
	Function GetNewContactAgentPRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strOriginZip As String, ByVal strUserName As String) As String
	''' <summary>
	''' This overload takes the full origin (city, state, zip and country) plus the user name, for
	''' 10 parameters.
	''' </summary>
	Function GetNewContactAgentPRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strOriginCity As String, ByVal strOriginState As String, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strUserName As String) As String
	''' <summary>
	''' This is the widest overload, with 13 parameters. It adds a terminal code, a contact agent
	''' account ID and a rate profile pricing ID to the full origin.
	''' </summary>
	Function GetNewContactAgentPRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strOriginCity As String, ByVal strOriginState As String, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strTerminalCode As String, ByVal intContactAgentAccountID As Integer, ByVal intRateProfilePricingID As Integer, ByVal strUserName As String) As String
	''' <summary>
	''' This is the read side of the closeout group. The other closeout members work on a closeout
	''' ID.
	''' </summary>
	Function GetLoadInvoicesToCloseout(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
	''' <summary>
	''' CreateCloseout takes no closeout or invoice ID, only the company, subscriber and user.
	''' DeleteCloseout, CloseoutLoadInvoice and CalculateCloseoutTotals all require a closeout ID.
	''' </summary>
	Function CreateCloseout(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As Integer
	''' <summary>
	''' Unlike the other deletes, this one returns an Integer rather than a Boolean.
	''' </summary>
	Function DeleteCloseout(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCloseoutID As Integer, ByVal strUserName As String) As Integer
	''' <summary>
	''' This links a single load invoice to a closeout by the two IDs, and reports the outcome as a
	''' Boolean.
	''' </summary>
	Function CloseoutLoadInvoice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intCloseoutID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This returns the totals for one closeout as a DataSet. It also takes a user name, unlike the
	''' pure reads.
	''' </summary>
	Function CalculateCloseoutTotals(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCloseoutID As Integer, ByVal strUserName As String) As DataSet
	''' <summary>
	''' The follow-up list is narrowed by a load invoice type string only, within the company and
	''' subscriber.
	''' </summary>
	Function GetFollowupInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strLoadInvoiceType As String) As DataSet
	Function DeleteLoadInvoiceAdjustment(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceAdjustmentID As Integer, ByVal strUserName As String) As Boolean
	Function DeleteLoadInvoiceCode(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceCodeID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This takes an audit profile ID, the load as a DataSet, both an invoice screen ID and an
	''' order screen ID, and a strRetrieveValue string. The codes it returns are a DataSet, not
	''' saved rows; SaveLoadInvoiceCode stores codes one at a time.
	''' </summary>
	Function GetAutoLoadInvoiceCodes(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAuditProfileID As Integer, ByVal objDSLoad As DataSet, ByVal intLoadInvoiceScreenID As Integer, ByVal intLoadOrderScreenID As Integer, ByVal strRetrieveValue As String, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This lists bills of lading by load invoice. GetBillOfLading, below, fetches one bill by its
	''' own ID.
	''' </summary>
	Function GetBillOfLadings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This returns the stops for a load invoice as a DataSet. GetBOLComments accepts a DataSet of
	''' BOL stops as one of its inputs.
	''' </summary>
	Function GetBillOfLadingStops(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer) As DataSet
	Function GetBillOfLading(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillOfLadingID As Integer, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This overload passes a bill of lading as separate values. The stops are given as an Integer
	''' array of IDs, and a COD amount is passed as a Decimal.
	''' </summary>
	Function SaveBillOfLading(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillOfLadingID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strComments As String, ByVal intstops() As Integer, ByVal decCODAmount As Decimal, ByVal strUserName As String) As Integer
	''' <summary>
	''' This overload passes the whole bill of lading as a DataSet instead of separate fields. Its
	''' result is the same Integer type as the other overload.
	''' </summary>
	Function SaveBillOfLading(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal strUserName As String) As Integer
	''' <summary>
	''' This clears the tender information on one bill of lading by ID. It pairs with
	''' TenderBillOfLading, which records a tender.
	''' </summary>
	Function ClearBillOfLadingTenderInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillOfLadingID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This tenders one bill of lading by a method string, a location string and a carrier SCAC,
	''' sent from a given email address. bTesting is passed through as a flag, and the result is a
	''' DataSet.
	''' </summary>
	Function TenderBillOfLading(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillOfLadingID As Integer, ByVal strTenderMethod As String, ByVal strTenderLocation As String, ByVal strCarrierSCAC As String, ByVal strFromEmailAddress As String, ByVal bTesting As Boolean, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This overload adds a CC email address just before bTesting. It is otherwise identical and is
	''' chosen by its 11-argument count.
	''' </summary>
	Function TenderBillOfLading(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBillOfLadingID As Integer, ByVal strTenderMethod As String, ByVal strTenderLocation As String, ByVal strCarrierSCAC As String, ByVal strFromEmailAddress As String, ByVal strCCEmailAddress As String, ByVal bTesting As Boolean, ByVal strUserName As String) As DataSet
	''' <summary>
	''' The uniqueness check is scoped to one agent contact. The intLoadInvoiceIDToIgnore argument
	''' lets an invoice that already holds this PRO number be checked without matching itself.
	''' </summary>
	Function IsPRONumberUnique(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAgentContactID As Integer, ByVal strPRONumber As String, ByVal intLoadInvoiceIDToIgnore As Integer) As Boolean
	''' <summary>
	''' This lists load invoices for one agent contact within the company and subscriber.
	''' </summary>
	Function GetTFTrackLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAgentContactID As Integer) As DataSet
	''' <summary>
	''' This returns a String built from the invoice ID, existing invoice comments and a DataSet of
	''' BOL stops. It persists nothing by its signature.
	''' </summary>
	Function GetBOLComments(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strLoadInvoiceComments As String, ByVal objDSBOLStops As DataSet, ByVal strUserName As String) As String
	''' <summary>
	''' This changes only the PRO number on one invoice. IsPRONumberUnique is the member that checks
	''' a number against an agent's others.
	''' </summary>
	Function UpdateLoadInvoicePRONumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strPRONumber As String, ByVal strUserName As String) As Boolean
	''' <summary>
	''' Images are selected by load group ID, object type string and load invoice type string. The
	''' load group ID is not a load ID.
	''' </summary>
	Function GetLoadGroupImages(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadGroupID As Integer, ByVal strObjectType As String, ByVal strLoadInvoiceType As String, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This is the only member that takes the user's IP address. It also takes bShipmentsNeedReview
	''' alongside the received flag.
	''' </summary>
	Function RecordRateConfReceived(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal bIsRateConfReceived As Boolean, ByVal strUserName As String, ByVal strUserIPAddress As String, ByVal bShipmentsNeedReview As Boolean) As Boolean
	Function GetImagesForRebillNotice(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer) As DataSet
	''' <summary>
	''' A payment status change carries both a reason ID and a free-text reason description, in
	''' addition to the new status ID.
	''' </summary>
	Function UpdateLoadInvoicePaymentStatus(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intPaymentStatusID As Integer, ByVal intPaymentStatusReasonID As Integer, ByVal strPaymentStatusReasonDescription As String, ByVal strUserName As String) As Boolean
	''' <summary>
	''' The bIsAuditLoad flag is passed with the invoice ID, so the same call serves both audit and
	''' non-audit loads.
	''' </summary>
	Function GetLoadInvoicePaymentInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal bIsAuditLoad As Boolean, ByVal strUserName As String) As DataSet
End Interface

''' <summary>
''' This is the order-side contract. It shares the RequestSettings, company and subscriber leading
''' parameters with ILoadInvoices.
''' </summary>
Public Interface ILoadOrders
	''' <summary>
	''' The order is saved from a DataSet. The item IDs to remove are passed as a separate Integer
	''' array, so deletions happen in the same call as the save.
	''' </summary>
	Function SaveLoadOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderScreenID As Integer, ByVal objDS As DataSet, ByVal intDeleteLoadOrderItems() As Integer, ByVal strUserName As String) As Integer
	''' <summary>
	''' This is the base of three item-save overloads, with 23 parameters. Freight class, FAK
	''' values, weights, cube and dimensions are Decimal, while pallets, pieces and sequence are
	''' Integer.
	''' </summary>
	Function SaveLoadOrderItem(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderItemID As Integer, ByVal intLoadOrderID As Integer, ByVal intLoadID As Integer, ByVal strItemCode As String, ByVal strItemDescription As String, ByVal decFreightClass As Decimal, ByVal decContractFAK As Decimal, ByVal decBenchmarkFAK As Decimal, ByVal intPallets As Integer, ByVal intPieces As Integer, ByVal decActualWeight As Decimal, ByVal decDimWeight As Decimal, ByVal decCube As Decimal, ByVal decLength As Decimal, ByVal decWidth As Decimal, ByVal decHeight As Decimal, ByVal intItemSequence As Integer, ByVal intFirstPickupLoadStopID As Integer, ByVal intLastDropoffLoadStopID As Integer, ByVal strUserName As String) As Integer
	''' <summary>
	''' This overload adds a package type string before the user name, for 24 parameters.
	''' </summary>
	Function SaveLoadOrderItem(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderItemID As Integer, ByVal intLoadOrderID As Integer, ByVal intLoadID As Integer, ByVal strItemCode As String, ByVal strItemDescription As String, ByVal decFreightClass As Decimal, ByVal decContractFAK As Decimal, ByVal decBenchmarkFAK As Decimal, ByVal intPallets As Integer, ByVal intPieces As Integer, ByVal decActualWeight As Decimal, ByVal decDimWeight As Decimal, ByVal decCube As Decimal, ByVal decLength As Decimal, ByVal decWidth As Decimal, ByVal decHeight As Decimal, ByVal intItemSequence As Integer, ByVal intFirstPickupLoadStopID As Integer, ByVal intLastDropoffLoadStopID As Integer, ByVal strPackageType As String, ByVal strUserName As String) As Integer
	''' <summary>
	''' This overload adds a stackable flag after the package type, for 25 parameters. It is the
	''' only overload that can set stackability.
	''' </summary>
	Function SaveLoadOrderItem(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderItemID As Integer, ByVal intLoadOrderID As Integer, ByVal intLoadID As Integer, ByVal strItemCode As String, ByVal strItemDescription As String, ByVal decFreightClass As Decimal, ByVal decContractFAK As Decimal, ByVal decBenchmarkFAK As Decimal, ByVal intPallets As Integer, ByVal intPieces As Integer, ByVal decActualWeight As Decimal, ByVal decDimWeight As Decimal, ByVal decCube As Decimal, ByVal decLength As Decimal, ByVal decWidth As Decimal, ByVal decHeight As Decimal, ByVal intItemSequence As Integer, ByVal intFirstPickupLoadStopID As Integer, ByVal intLastDropoffLoadStopID As Integer, ByVal strPackageType As String, ByVal bIsStackable As Boolean, ByVal strUserName As String) As Integer
	''' <summary>
	''' This saves a stop-order row together with its proof-of-delivery fields. The POD date is
	''' passed as an Integer and the POD time as a separate String.
	''' </summary>
	Function SaveLoadStopOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadStopOrderID As Integer, ByVal intLoadStopID As Integer, ByVal intLoadOrderID As Integer, ByVal intOrderSequence As Integer, ByVal intStopPallets As Integer, ByVal intStopPieces As Integer, ByVal decStopActualWeight As Decimal, ByVal decStopDimWeight As Decimal, ByVal decStopCube As Decimal, ByVal decStopMileage As Decimal, ByVal decStopLength As Decimal, ByVal strPODName As String, ByVal intPODDateTimeDate As Integer, ByVal strPODDateTimeTime As String, ByVal strPODType As String, ByVal intPODPallets As Integer, ByVal intPODPalletsSTC As Integer, ByVal intPODPieces As Integer, ByVal strPODNotes As String, ByVal bDeliveredOnTime As Boolean, ByVal strUserName As String) As Integer
	''' <summary>
	''' Unlike the other saves, this returns a Boolean. It attaches a container number and a VIN to
	''' the pair of a stop order and an order item.
	''' </summary>
	Function SaveLoadStopOrderItem(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadStopOrderID As Integer, ByVal intLoadOrderItemID As Integer, ByVal strContainerNumber As String, ByVal strVIN As String, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This links an order to an invoice with a sequence number, and returns a Boolean rather than
	''' a new key.
	''' </summary>
	Function SaveLoadInvoiceOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intLoadOrderID As Integer, ByVal intOrderSequence As Integer, ByVal strUserName As String) As Boolean
	Function DeleteLoadOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal strUserName As String) As Boolean
	Function DeleteLoadOrderItem(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderItemID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' The plural form deletes by load ID. DeleteLoadStopOrder, next, deletes one row by its own
	''' ID.
	''' </summary>
	Function DeleteLoadStopOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal strUserName As String) As Boolean
	Function DeleteLoadStopOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadStopOrderID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This has the same signature as ILoadInvoices.DeleteLoadInvoiceOrders and is keyed by load
	''' ID.
	''' </summary>
	Function DeleteLoadInvoiceOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal strUserName As String) As Boolean
	Function GetFilteredLoadOrders(ByVal RequestSettings As IDictionary, ByVal lngFilterSessionID As Long) As DataSet
	Function GetLoadOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer) As DataSet
	''' <summary>
	''' Routing stores both recommended and selected service mode and equipment type. The selected
	''' agent and its service are stored as both IDs and names, plus an override reason and
	''' comments.
	''' </summary>
	Function SaveLoadOrderRouting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderRoutingID As Integer, ByVal intLoadOrderID As Integer, ByVal intRecommendedServiceModeID As Integer, ByVal intSelectedServiceModeID As Integer, ByVal strRecommendedEquipmentTypeDescription As String, ByVal strSelectedEquipmentTypeDescription As String, ByVal intSelectedAgentContactID As Integer, ByVal strSelectedAgentContactName As String, ByVal intSelectedAgentContactServiceID As Integer, ByVal strSelectedAgentContactServiceDescription As String, ByVal strOverrideReason As String, ByVal strOverrideComments As String, ByVal strUserName As String) As Integer
	''' <summary>
	''' This builds a customer order from an existing load order, given a load type ID, payment
	''' method and bill-to contact. It returns an Integer.
	''' </summary>
	Function CreateCustomerOrderFromLoadOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal intLoadTypeID As Integer, ByVal strMethodOfPayment As String, ByVal intBillToContactID As Integer, ByVal strUserName As String) As Integer
	Function GetLoadOrderBillOfLadings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer) As DataSet
	''' <summary>
	''' A single Boolean, bReOpen, distinguishes cancelling from re-opening in the same call.
	''' </summary>
	Function CancelLoadOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal bReOpen As Boolean, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This overload lists unrouted orders without filters.
	''' </summary>
	Function GetUnroutedLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This overload adds a String array of filters, whose format the contract does not fix.
	''' </summary>
	Function GetUnroutedLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strFilters() As String, ByVal strUserName As String) As DataSet
	''' <summary>
	''' The dispatch board is narrowed by order contact and by shipper and consignee state strings.
	''' </summary>
	Function GetDispatchBoardLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderContactID As Integer, ByVal strShipperState As String, ByVal strConsigneeState As String) As DataSet
	''' <summary>
	''' This returns a String rather than a Boolean. It passes the order's own ID so that the order
	''' being edited can be told apart from another order with the same number.
	''' </summary>
	Function CheckForDuplicateOrderNumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal intOrderContactID As Integer, ByVal strOrderNumber As String, ByVal strUserName As String) As String
	Function GetDeliveredLoadOrderContacts(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal intLoadOrderID As Integer) As DataSet
	''' <summary>
	''' In-transit orders are requested with both a user name and a web login ID.
	''' </summary>
	Function GetInTransitLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String, ByVal intWebLoginID As Integer) As DataSet
	Function GetLoadOrderImages(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal strUserName As String) As DataSet
	Function GetLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer) As DataSet
	Function GetLoadOrderLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal strOrderNumber As String, ByVal strLoadInvoiceType As String, ByVal strUserName As String) As DataSet
	Function GetLoadOrderPaymentInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal strUserName As String) As DataSet
	''' <summary>
	''' This updates POD on one stop order and returns an Integer. The bulk UpdateLoadOrderPODs
	''' returns a Boolean.
	''' </summary>
	Function UpdateLoadStopOrderPOD(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadStopOrderID As Integer, ByVal intLoadID As Integer, ByVal intLoadStopID As Integer, ByVal intLoadOrderID As Integer, ByVal strPODName As String, ByVal intPODDateTimeDate As Integer, ByVal strPODDateTimeTime As String, ByVal strPODType As String, ByVal intPODPallets As Integer, ByVal intPODPalletsSTC As Integer, ByVal intPODPieces As Integer, ByVal strPODNotes As String, ByVal bDeliveredOnTime As Boolean, ByVal strUserName As String) As Integer
	''' <summary>
	''' This overload applies one set of POD values to an order on a load, with no pickup or dropoff
	''' selector.
	''' </summary>
	Function UpdateLoadOrderPODs(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal intLoadOrderID As Integer, ByVal strPODName As String, ByVal intPODDateTimeDate As Integer, ByVal strPODDateTimeTime As String, ByVal strPODType As String, ByVal intPODPallets As Integer, ByVal intPODPalletsSTC As Integer, ByVal intPODPieces As Integer, ByVal strPODNotes As String, ByVal bDeliveredOnTime As Boolean, ByVal strUserName As String) As Boolean
	''' <summary>
	''' This overload adds a pickup-or-dropoff string before the user name, so callers can choose
	''' which side's stops receive the POD values.
	''' </summary>
	Function UpdateLoadOrderPODs(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal intLoadOrderID As Integer, ByVal strPODName As String, ByVal intPODDateTimeDate As Integer, ByVal strPODDateTimeTime As String, ByVal strPODType As String, ByVal intPODPallets As Integer, ByVal intPODPalletsSTC As Integer, ByVal intPODPieces As Integer, ByVal strPODNotes As String, ByVal bDeliveredOnTime As Boolean, ByVal strPickupOrDropoff As String, ByVal strUserName As String) As Boolean
	''' <summary>
	''' Follow-up orders are chosen by a tracking type string, together with the user, web login ID
	''' and a String array of filters.
	''' </summary>
	Function GetFollowUpLoadOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTrackingType As String, ByVal strUserName As String, ByVal intWebLoginID As Integer, ByVal strFilters() As String) As DataSet
	''' <summary>
	''' This narrows follow-up to one order's stops on one load, selected by pickup-or-dropoff and
	''' tracking type.
	''' </summary>
	Function GetFollowUpLoadStopOrders(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadID As Integer, ByVal intLoadOrderID As Integer, ByVal strPickupOrDropoff As String, ByVal strTrackingType As String, ByVal strUserName As String, ByVal intWebLoginID As Integer) As DataSet
	''' <summary>
	''' This detaches an order from its load by the order ID alone. No load ID is passed.
	''' </summary>
	Function RemoveLoadOrderFromLoad(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadOrderID As Integer, ByVal strUserName As String) As Boolean
	''' <summary>
	''' Like the filter-session reads, this takes no company or subscriber ID. It is keyed only by a
	''' post list description.
	''' </summary>
	Function GetLoadOrdersToPost(ByVal RequestSettings As IDictionary, ByVal strPostListDescription As String) As DataSet
	''' <summary>
	''' The item search is by description text only, within the company and subscriber.
	''' </summary>
	Function FindLoadOrderItems(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strItemDescription As String, ByVal strUserName As String) As DataSet
	''' <summary>
	''' The pickup date is an Integer, as with the other dates in these contracts, and is combined
	''' with a web login ID and a String array of filters.
	''' </summary>
	Function GetDailyPickupList(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intPickupDate As Integer, ByVal intWebLoginID As Integer, ByVal strFilters() As String, ByVal strUserName As String) As DataSet
End Interface
