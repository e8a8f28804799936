' Declares the routing contract that returns rated options for a shipment as a DataSet.
' RouteShipment starts from stored IDs, while RouteQuote and RouteLoadInvoice take the load as a
' DataSet. All three take separate carrier, customer and client rate switches, a service-times
' switch, and bill-to contacts for prepaid, collect, third-party, customer, client and bill-as.
' RouteQuote and RouteLoadInvoice each have three overloads whose longer forms only append
' trailing arguments.
Imports System.Collections

Public Interface IShipmentRouting
    ''' <summary>
    ''' The load is identified by load order, customer order and web quote IDs rather than a
    ''' DataSet. int3PBillToContactID is declared Integer, the same VB type as its Int32 neighbours.
    ''' intHasProfileOnly is an Int32, not a Boolean. The pickup requested date is passed as an
    ''' Int32.
    ''' </summary>
    Function RouteShipment(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intLoadOrderID As Int32, intCustomerOrderID As Int32, intWebQuoteID As Int32, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, strMethodOfPayment As String, intServiceModeID As Int32, intEquipmentTypeID As Int32, intHasProfileOnly As Int32, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Integer, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, intPickupRequestedDateInt As Int32, strUserName As String) As DataSet
    ''' <summary>
    ''' The filters and accessorials are String arrays. Nothing and a zero-length array are distinct
    ''' arguments.
    ''' </summary>
    Function RouteQuote(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, intCustomerOrderID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String) As DataSet
	''' <summary>
	''' Appends an alternate-rates bill-to contact and two shop switches to the first RouteQuote.
	''' The last overload adds bGetRecommendations after those. Because each form only extends the
	''' previous one, VB chooses the overload by argument count alone.
	''' </summary>
	Function RouteQuote(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, intCustomerOrderID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String, intAlternateRatesBillToContactID As Int32, bShopMyRates As Boolean, bShopAlternateRates As Boolean) As DataSet
    Function RouteQuote(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, intCustomerOrderID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String, intAlternateRatesBillToContactID As Int32, bShopMyRates As Boolean, bShopAlternateRates As Boolean, bGetRecommendations As Boolean) As DataSet
    ''' <summary>
    ''' Matches the RouteQuote overloads except for intCustomerOrderID after intLoadInvoiceScreenID.
    ''' As a result, every later argument sits one slot earlier than in the RouteQuote form with the
    ''' same extras.
    ''' </summary>
    Function RouteLoadInvoice(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String) As DataSet
	''' <summary>
	''' This overload and the one after it append the same alternate-rates contact, shop switches
	''' and recommendations switch as the RouteQuote overloads.
	''' </summary>
	Function RouteLoadInvoice(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String, intAlternateRatesBillToContactID As Int32, bShopMyRates As Boolean, bShopAlternateRates As Boolean) As DataSet
	Function RouteLoadInvoice(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSLoad As DataSet, intLoadInvoiceScreenID As Int32, strFilters() As String, bGetShipmentContactServices As Boolean, bGetCarrierRates As Boolean, bGetCustomerRates As Boolean, bGetClientRates As Boolean, bGetServiceTimes As Boolean, intPPDBillToContactID As Int32, intCOLBillToContactID As Int32, int3PBillToContactID As Int32, intCustomerBillToContactID As Int32, intCustomerRateProfileID As Int32, intClientBillToContactID As Int32, intClientRateProfileID As Int32, intBillAsContactID As Int32, strAccessorials() As String, strUserName As String, intAlternateRatesBillToContactID As Int32, bShopMyRates As Boolean, bShopAlternateRates As Boolean, bGetRecommendations As Boolean) As DataSet
End Interface
