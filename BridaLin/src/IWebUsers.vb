''' <summary>
''' Declares web-facing account operations in four regions: web logins, web quotes with their rates,
''' addresses saved per web login, and new web user account creation, plus copying a login. Every
''' member takes RequestSettings, intCompanyID and intSubscriberID first. Login and address records
''' travel as a DataSet argument, while quotes are flattened into long positional lists with five
''' fixed item slots. No parameter is Optional, so each call must supply every argument, and an
''' implementing class must match each overload with its own Implements clause.
''' </summary>
Public Interface IWebUsers
#Region " Web Logins "
    ''' <summary>
    ''' The login record arrives as one DataSet and the result is an Integer. Because DataSet is a
    ''' reference type, the implementation works on the caller's object even though it is passed
    ''' ByVal.
    ''' </summary>
    Function SaveWebLogin(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal strUserName As String) As Integer
    Function DeleteWebLogin(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebLoginID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' intIsActive is an Integer rather than a Boolean. The next overload inserts
    ''' intCustomerContactID directly after intWebLoginID. Both are Integer, so converting a call
    ''' from one overload to the other shifts every later argument by one position.
    ''' </summary>
    Function FindWebLogins(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebLoginID As Integer, ByVal strWebLoginUserName As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal strEmailAddress As String, ByVal intIsActive As Integer) As DataSet
    Function FindWebLogins(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebLoginID As Integer, ByVal intCustomerContactID As Integer, ByVal strWebLoginUserName As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal strEmailAddress As String, ByVal intIsActive As Integer) As DataSet
    Function GetWebLogin(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebLoginID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Takes bForceChangePassword together with the new password, so one call sets both.
    ''' </summary>
    Function ChangeWebLoginPassword(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebLoginID As Integer, ByVal strPassword As String, ByVal bForceChangePassword As Boolean, ByVal strUserName As String) As Boolean
#End Region

#Region " Web Quotes "
    ''' <summary>
    ''' Items are flattened into five fixed slots. The freight class and actual weight (Decimal)
    ''' come first, interleaved per item, then all five quantities (Integer), then all five
    ''' dimension strings. Because later fields are grouped by field rather than by item, ordering
    ''' mistakes are easy, and more than five items cannot be expressed. Accessorials arrive as a
    ''' String array and the result is an Integer.
    ''' </summary>
    Function SaveWebQuote(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intLoadTypeID As Integer, ByVal strOriginCity As String, ByVal strOriginState As String, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal strDestinationZip As String, ByVal strDestinationCountry As String, ByVal decTotalCostAmount As Decimal, ByVal decTotalChargeAmount As Decimal, ByVal decTotalClientAmount As Decimal, ByVal intPickupOrDropoffDateInt As Integer, ByVal bIsDirect As Boolean, ByVal strMethodOfPayment As String, ByVal decItem1FreightClass As Decimal, ByVal decItem1ActualWeight As Decimal, ByVal decItem2FreightClass As Decimal, ByVal decItem2ActualWeight As Decimal, ByVal decItem3FreightClass As Decimal, ByVal decItem3ActualWeight As Decimal, ByVal decItem4FreightClass As Decimal, ByVal decItem4ActualWeight As Decimal, ByVal decItem5FreightClass As Decimal, ByVal decItem5ActualWeight As Decimal, ByVal intItem1Quantity As Integer, ByVal intItem2Quantity As Integer, ByVal intItem3Quantity As Integer, ByVal intItem4Quantity As Integer, ByVal intItem5Quantity As Integer, ByVal strItem1Dimensions As String, ByVal strItem2Dimensions As String, ByVal strItem3Dimensions As String, ByVal strItem4Dimensions As String, ByVal strItem5Dimensions As String, ByVal strAccessorials As String(), ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Identical to the previous overload except that strOriginAirportCode and
    ''' strDestinationAirportCode are inserted before strUserName. Visual Basic selects between the
    ''' two by argument count.
    ''' </summary>
    Function SaveWebQuote(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intLoadTypeID As Integer, ByVal strOriginCity As String, ByVal strOriginState As String, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal strDestinationZip As String, ByVal strDestinationCountry As String, ByVal decTotalCostAmount As Decimal, ByVal decTotalChargeAmount As Decimal, ByVal decTotalClientAmount As Decimal, ByVal intPickupOrDropoffDateInt As Integer, ByVal bIsDirect As Boolean, ByVal strMethodOfPayment As String, ByVal decItem1FreightClass As Decimal, ByVal decItem1ActualWeight As Decimal, ByVal decItem2FreightClass As Decimal, ByVal decItem2ActualWeight As Decimal, ByVal decItem3FreightClass As Decimal, ByVal decItem3ActualWeight As Decimal, ByVal decItem4FreightClass As Decimal, ByVal decItem4ActualWeight As Decimal, ByVal decItem5FreightClass As Decimal, ByVal decItem5ActualWeight As Decimal, ByVal intItem1Quantity As Integer, ByVal intItem2Quantity As Integer, ByVal intItem3Quantity As Integer, ByVal intItem4Quantity As Integer, ByVal intItem5Quantity As Integer, ByVal strItem1Dimensions As String, ByVal strItem2Dimensions As String, ByVal strItem3Dimensions As String, ByVal strItem4Dimensions As String, ByVal strItem5Dimensions As String, ByVal strAccessorials As String(), ByVal strOriginAirportCode As String, ByVal strDestinationAirportCode As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' This short overload takes only the quote ID, the three Decimal totals and
    ''' strCarrierSelected. It shares the SaveWebQuote name but none of the route or item arguments.
    ''' </summary>
    Function SaveWebQuote(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal decTotalCostAmount As Decimal, ByVal decTotalChargeAmount As Decimal, ByVal decTotalClientAmount As Decimal, ByVal strCarrierSelected As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Uses the same route, totals and five-slot item layout as SaveWebQuote. It adds two shipment
    ''' reference numbers and a requester email after the destination fields, and places
    ''' objDSContactServices after strUserName. Unlike SaveWebQuote, it returns a DataSet rather
    ''' than an Integer.
    ''' </summary>
    Function SaveWebQuoteAndRates(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal intBillToContactID As Integer, ByVal intBillAsContactID As Integer, ByVal intLoadTypeID As Integer, ByVal strOriginCity As String, ByVal strOriginState As String, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal strDestinationZip As String, ByVal strDestinationCountry As String, ByVal strShipmentReferenceNumber1 As String, ByVal strShipmentReferenceNumber2 As String, ByVal strRequestedByEmailAddress As String, ByVal decTotalCostAmount As Decimal, ByVal decTotalChargeAmount As Decimal, ByVal decTotalClientAmount As Decimal, ByVal intPickupOrDropoffDateInt As Integer, ByVal bIsDirect As Boolean, ByVal strMethodOfPayment As String, ByVal decItem1FreightClass As Decimal, ByVal decItem1ActualWeight As Decimal, ByVal decItem2FreightClass As Decimal, ByVal decItem2ActualWeight As Decimal, ByVal decItem3FreightClass As Decimal, ByVal decItem3ActualWeight As Decimal, ByVal decItem4FreightClass As Decimal, ByVal decItem4ActualWeight As Decimal, ByVal decItem5FreightClass As Decimal, ByVal decItem5ActualWeight As Decimal, ByVal intItem1Quantity As Integer, ByVal intItem2Quantity As Integer, ByVal intItem3Quantity As Integer, ByVal intItem4Quantity As Integer, ByVal intItem5Quantity As Integer, ByVal strItem1Dimensions As String, ByVal strItem2Dimensions As String, ByVal strItem3Dimensions As String, ByVal strItem4Dimensions As String, ByVal strItem5Dimensions As String, ByVal strAccessorials As String(), ByVal strUserName As String, ByVal objDSContactServices As DataSet) As DataSet
    Function GetWebQuote(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Takes both a quote ID and a rate ID.
    ''' </summary>
    Function GetWebQuoteRates(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebQuoteID As Integer, ByVal intWebQuoteRateID As Integer, ByVal strUserName As String) As DataSet
#End Region

#Region " Web User Addresses "
    ''' <summary>
    ''' Takes both the address ID and the owning web login ID, with the address record itself as a
    ''' DataSet.
    ''' </summary>
    Function SaveWebUserAddress(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebUserAddressID As Integer, ByVal intWebLoginID As Integer, ByVal objDS As DataSet, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Requires both the address ID and the web login ID, as in SaveWebUserAddress.
    ''' </summary>
    Function DeleteWebUserAddress(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebUserAddressID As Integer, ByVal intWebLoginID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes a long run of adjacent string filters (customer code, address parts, and contact name,
    ''' phone, fax and email). Argument order must match exactly, because a swapped pair still
    ''' compiles.
    ''' </summary>
    Function GetWebUserAddresses(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intWebUserAddressID As Integer, ByVal intWebLoginID As Integer, ByVal strWebUserCustomerCode As String, ByVal strWebUserAddressName As String, ByVal strWebUserAddressStreet As String, ByVal strWebUserAddressCity As String, ByVal strWebUserAddressState As String, ByVal strWebUserAddressZip As String, ByVal strWebUserAddressCountry As String, ByVal strWebUserContactName As String, ByVal strWebUserContactPhone As String, ByVal strWebUserContactFax As String, ByVal strWebUserContactEmail As String, ByVal strUserName As String) As DataSet
#End Region

#Region " Create New Web User Account "
    ''' <summary>
    ''' Physical address fields come first, then bBillingAddressIsPhysical and a separate billing
    ''' street, city, state, zip and country. Callers pass both sets even when the flag is True,
    ''' since no parameter is Optional. Takes no strUserName argument and returns an Integer.
    ''' </summary>
    Function CreateNewWebUserAccount(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strEmailAddress As String, ByVal strPassword As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strContactName As String, ByVal strContactStreet As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal strContactZip As String, ByVal strContactCountry As String, ByVal strContactPhone As String, ByVal strContactFax As String, ByVal strContactMobile As String, ByVal bBillingAddressIsPhysical As Boolean, ByVal strContactBillingStreet As String, ByVal strContactBillingCity As String, ByVal strContactBillingState As String, ByVal strContactBillingZip As String, ByVal strContactBillingCountry As String, ByVal strContactURL As String, ByVal strComments As String, ByVal intCustomerOrderID As Integer, ByVal strReferralSource As String, ByVal strPromoCode As String) As Integer
#End Region

    ''' <summary>
    ''' Identifies the source login by its strWebLoginUserName string rather than an ID, takes the
    ''' new person's names, email and phone, and returns an Integer.
    ''' </summary>
    Function CopyWebLogin(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strWebLoginUserName As String, ByVal strNewFirstName As String, ByVal strNewLastName As String, ByVal strNewEmailAddress As String, ByVal strNewPhoneNumber As String, ByVal strUserName As String) As Integer
End Interface
