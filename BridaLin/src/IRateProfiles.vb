' Declares the contract for rate profiles and their child records, routing guides and their rules,
' and the calls that price or shop a shipment. Child records covered include pricing with its
' filters and discounts, FAK and its filters, fuel surcharge details, accessorials, agents,
' customer inclusions and exclusions, and customer and carrier pricing. Apart from CallAPIRater
' and GetDataTableStructureForRating, every member takes a RequestSettings dictionary followed by
' a company ID and a subscriber ID, so those three values travel with each call. Every read
' returns a DataSet and every delete returns a Boolean. Most saves return an Int32. Several
' members are overloads whose longer form inserts or appends arguments.
Imports System.Collections

Public Interface IRateProfiles

#Region "Rate Profile Methods"
    ''' <summary>
    ''' CallAPIRater is the only member here that takes neither RequestSettings nor company or
    ''' subscriber IDs. Any context it uses therefore has to come from objDSShipmentParameters or
    ''' from the implementing object itself.
    ''' </summary>
    Function CallAPIRater(objDSShipmentParameters As DataSet) As DataSet
    Function GetRateProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, bReturnAllTables As Boolean) As DataSet
    Function GetRateProfileDetails(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    Function GetRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingID As Int32) As DataSet
    ''' <summary>
    ''' Unlike the other single-record reads in this region, this one takes two IDs: the
    ''' customer-pricing record ID and a rate profile ID.
    ''' </summary>
    Function GetRateProfileCustomerPricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileCustomerPricingID As Int32, intRateProfileID As Int32) As DataSet
    Function GetRateProfileFAK(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFAKID As Int32) As DataSet
    Function GetRateProfileFuelSurchargeDetail(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFuelSurchargeDetailID As Int32) As DataSet
    Function GetRateProfileAccessorials(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    Function GetRateProfileAccessorial(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileAccessorialID As Int32) As DataSet
    ''' <summary>
    ''' Filter types are chosen by a String level rather than an ID, the same shape as
    ''' GetRoutingGuideFilterTypes further down.
    ''' </summary>
    Function GetRateProfileFilterTypes(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strFilterTypeLevel As String) As DataSet
    ''' <summary>
    ''' The two GetAuditRateProfilePricing overloads differ only by the trailing alternate-rates
    ''' bill-to contact ID and method-of-payment String. VB therefore chooses between them purely by
    ''' argument count.
    ''' </summary>
    Function GetAuditRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet) As DataSet
    Function GetAuditRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, intAlternateRatesBillToContactID As Int32, strAlternateRatesMethodOfPayment As String) As DataSet
    ''' <summary>
    ''' Takes the same alternate-rates pair as the long GetAuditRateProfilePricing, plus a rate
    ''' profile ID and a direct/indirect value passed as one String. This contract does not fix that
    ''' String's format. bGetServiceGuideInfo is a per-call switch the caller must supply.
    ''' </summary>
    Function GetShipmentRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, intRateProfileID As Int32, intAlternateRatesBillToContactID As Int32, strAlternateRatesMethodOfPayment As String, strDirectOrIndirectList As String, bGetServiceGuideInfo As Boolean) As DataSet
    ''' <summary>
    ''' intValidDate is an Int32, not a Date, so caller and implementation must agree on how a date
    ''' is packed into it.
    ''' </summary>
    Function FindRateProfiles(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strRateProfileType As String, intAgentContactID As Int32, intBillToContactID As Int32, strRateProfileDescription As String, intValidDate As Int32) As DataSet
    ''' <summary>
    ''' This overload inserts intCustomerContactID and bBlanketPricingOnly between
    ''' intBillToContactID and the description. Every argument after the bill-to contact therefore
    ''' sits two slots later than in the shorter form.
    ''' </summary>
    Function FindRateProfiles(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strRateProfileType As String, intAgentContactID As Int32, intBillToContactID As Int32, intCustomerContactID As Int32, bBlanketPricingOnly As Boolean, strRateProfileDescription As String, intValidDate As Int32) As DataSet
    ''' <summary>
    ''' Along with the profile DataSet it takes an Int32 array, intDeleteCustomers, so record data
    ''' and a list of IDs arrive in one call. Nothing and a zero-length array are different
    ''' arguments to the implementation.
    ''' </summary>
    Function SaveRateProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSRateProfile As DataSet, intDeleteCustomers() As Int32, strUserName As String) As Int32
    ''' <summary>
    ''' Returns a Boolean, not an ID, because the record is addressed by the rate profile ID plus
    ''' the bill-to contact ID. The full set of bill-to address, phone, fax, attention and email
    ''' strings goes in the same call, together with intMoveToBillToContactID and two Boolean
    ''' switches.
    ''' </summary>
    Function SaveRateProfileCustomer(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intBillToContactID As Int32, strBillToName As String, strBillToStreet As String, strBillToCity As String, strBillToState As String, strBillToZip As String, strBillToCountry As String, intMoveToBillToContactID As Int32, bAlwaysUse3P As Boolean, bUseAlternateMethodOfPayment As Boolean, strBillToPhone As String, strBillToFax As String, strBillToAttention As String, strBillToEmail As String, strUserName As String) As Boolean
    ''' <summary>
    ''' With 29 parameters, this is the shorter of the two SaveRateProfilePricing overloads. Each
    ''' record is scoped by direct/indirect, method of payment and intrastate/interstate Strings,
    ''' followed by a run of minimum/maximum Decimal ranges and an Int32 pallet range.
    ''' </summary>
    Function SaveRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingID As Int32, intRateProfileID As Int32, strDirectOrIndirect As String, strMethodOfPayment As String, strIntrastateOrInterstate As String, intRateBaseID As Int32, decMinimumCharge As Decimal, decMinimumWeight As Decimal, decMaximumWeight As Decimal, strDiscountType As String, decDiscount As Decimal, decRebate As Decimal, decMinimumLength As Decimal, decMaximumLength As Decimal, decMinimumDensity As Decimal, decMaximumDensity As Decimal, decMinimumFreightClass As Decimal, decMaximumFreightClass As Decimal, decMinimumCube As Decimal, decMaximumCube As Decimal, decMinimumUnitWeight As Decimal, decMaximumUnitWeight As Decimal, intMinimumPallets As Int32, intMaximumPallets As Int32, intContactAgentAccountID As Int32, strUserName As String) As Int32
    ''' <summary>
    ''' This 30-parameter overload inserts decMaximumCharge right after decMinimumCharge, which
    ''' shifts every later argument one slot. For example, the 11th argument is decMinimumWeight in
    ''' the short form but decMaximumCharge here. A positional call built for one form and given to
    ''' the other puts each Decimal into its neighbour's parameter.
    ''' </summary>
    Function SaveRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingID As Int32, intRateProfileID As Int32, strDirectOrIndirect As String, strMethodOfPayment As String, strIntrastateOrInterstate As String, intRateBaseID As Int32, decMinimumCharge As Decimal, decMaximumCharge As Decimal, decMinimumWeight As Decimal, decMaximumWeight As Decimal, strDiscountType As String, decDiscount As Decimal, decRebate As Decimal, decMinimumLength As Decimal, decMaximumLength As Decimal, decMinimumDensity As Decimal, decMaximumDensity As Decimal, decMinimumFreightClass As Decimal, decMaximumFreightClass As Decimal, decMinimumCube As Decimal, decMaximumCube As Decimal, decMinimumUnitWeight As Decimal, decMaximumUnitWeight As Decimal, intMinimumPallets As Int32, intMaximumPallets As Int32, intContactAgentAccountID As Int32, strUserName As String) As Int32
    ''' <summary>
    ''' RateProfileFilterTypeID is declared Integer while its neighbours use Int32; in VB these are
    ''' the same type. Each filter carries exactly two String values, whatever its type.
    ''' </summary>
    Function SaveRateProfilePricingFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingFilterID As Int32, intRateProfilePricingID As Int32, RateProfileFilterTypeID As Integer, strFilterValue1 As String, strFilterValue2 As String, strUserName As String) As Int32
    ''' <summary>
    ''' A pricing discount takes the same two String filter values as a pricing filter, plus its own
    ''' discount, rebate and minimum/maximum charge.
    ''' </summary>
    Function SaveRateProfilePricingDiscount(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingDiscountID As Int32, intRateProfilePricingID As Int32, strFilterValue1 As String, strFilterValue2 As String, decDiscount As Decimal, decRebate As Decimal, decMinimumCharge As Decimal, decMaximumCharge As Decimal, strUserName As String) As Int32
    ''' <summary>
    ''' FAK records use the same direct/indirect, method-of-payment and intrastate/interstate triple
    ''' as pricing records. The freight class range and the negotiated class are Decimal.
    ''' </summary>
    Function SaveRateProfileFAK(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFAKID As Int32, intRateProfileID As Int32, strDirectOrIndirect As String, strMethodOfPayment As String, strIntrastateOrInterstate As String, decFreightClassFrom As Decimal, decFreightClassTo As Decimal, decNegotiatedFreightClass As Decimal, strUserName As String) As Int32
    Function SaveRateProfileFAKFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFAKFilterID As Int32, intRateProfileFAKID As Int32, RateProfileFilterTypeID As Integer, strFilterValue1 As String, strFilterValue2 As String, strUserName As String) As Int32
    Function DeleteRateProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfilePricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileFAK(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFAKID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileFuelSurchargeDetail(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFuelSurchageDetailID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileAccessorial(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileAccessorialID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfilePricingFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingFilterID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfilePricingDiscount(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingDiscountID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileFAKFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFAKFilterID As Int32, strUserName As String) As Boolean
    ''' <summary>
    ''' RateShipment is the shipment-level entry point that takes a user name; the audit and apply
    ''' calls below do not.
    ''' </summary>
    Function RateShipment(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, strUserName As String) As DataSet
    ''' <summary>
    ''' objDSRatingStructure is ByRef, so the implementation may replace the caller's DataSet
    ''' reference as well as change its contents. In VB, passing a property or other expression
    ''' instead of a variable loses that replacement. The call also carries a second profile ID for
    ''' base rates, with the base-rate DataSet beside it.
    ''' </summary>
    Function RateShipmentIndirect(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intBaseRatesRateProfileID As Int32, objDSBaseRates As DataSet, ByRef objDSRatingStructure As DataSet, strUserName As String) As DataSet
    ''' <summary>
    ''' ApplyAuditProfile always requires strChargesToUse. ApplyShipmentProfile, below, comes in
    ''' forms with and without it.
    ''' </summary>
    Function ApplyAuditProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, strChargesToUse As String) As DataSet
	Function ApplyShipmentProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet) As DataSet
	Function ApplyShipmentProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, strChargesToUse As String) As DataSet
	''' <summary>
	''' Copying needs only the source profile ID and returns an Int32.
	''' </summary>
	Function CopyRateProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, strUserName As String) As Int32
    Function DeleteRateProfileCustomerPricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileCustomerPricingID As Int32, strUserName As String) As Boolean
    ''' <summary>
    ''' Carries two profile IDs, intRateProfileID and intPricingRateProfileID. It also carries two
    ''' method-ID/factor pairs: one general, and one with the Decimal minimum-shipment freight
    ''' charge limit.
    ''' </summary>
    Function SaveRateProfileCustomerPricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileCustomerPricingID As Int32, intRateProfileID As Int32, intPricingRateProfileID As Int32, intCustomerPricingMethodID As Integer, decCustomerPricingMethodFactor As Decimal, decMinimumMarkup As Decimal, decMaximumMarkup As Decimal, decMinimumCharge As Decimal, intMinimumShipmentCustomerPricingMethodID As Int32, decMinimumShipmentCustomerPricingMethodFactor As Decimal, decMinimumShipmentFreightChargeLimit As Decimal, strUserName As String) As Int32
#End Region

#Region "Routing Guide Methods"
    ''' <summary>
    ''' GetRoutingGuide reads one guide by its ID, while GetRoutingGuides, below, lists guides for a
    ''' contact ID.
    ''' </summary>
    Function GetRoutingGuide(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideID As Int32) As DataSet
    Function GetRoutingGuides(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intContactID As Int32) As DataSet
    ''' <summary>
    ''' The validity range is a pair of Int32 values, not Date values.
    ''' </summary>
    Function SaveRoutingGuide(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideID As Int32, intContactID As Int32, intValidFromDate As Int32, intValidToDate As Int32, strUserName As String) As Int32
    Function DeleteRoutingGuide(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideID As Int32, strUserName As String) As Boolean
    Function GetRoutingGuideDetails(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideID As Int32) As DataSet
    Function GetRoutingGuideRule(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleID As Int32) As DataSet
    ''' <summary>
    ''' A rule holds only a description; its filters and details are saved and deleted through their
    ''' own calls, each keyed by the rule ID.
    ''' </summary>
    Function SaveRoutingGuideRule(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleID As Int32, intRoutingGuideID As Int32, strRuleDescription As String, strUserName As String) As Int32
    Function DeleteRoutingGuideRule(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleID As Int32, strUserName As String) As Boolean
    Function SaveRoutingGuideRuleFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleFilterID As Int32, intRoutingGuideRuleID As Int32, intRoutingGuideFilterTypeID As Integer, strFilterValue1 As String, strFilterValue2 As String, strUserName As String) As Int32
    Function DeleteRoutingGuideRuleFilter(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleFilterID As Int32, strUserName As String) As Boolean
    ''' <summary>
    ''' bIsExclude marks the detail as an exclusion. The agent contact, agent contact service and
    ''' service mode IDs identify what the detail applies to.
    ''' </summary>
    Function SaveRoutingGuideRuleDetail(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleDetailID As Int32, intRoutingGuideRuleID As Int32, bIsExclude As Boolean, intAgentContactID As Int32, intAgentContactServiceID As Int32, intServiceModeID As Int32, strUserName As String) As Int32
    Function DeleteRoutingGuideRuleDetail(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRoutingGuideRuleDetailID As Int32, strUserName As String) As Boolean
    Function GetRoutingGuideFilterTypes(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, strFilterTypeLevel As String) As DataSet
    ''' <summary>
    ''' The Routing Guide region continues past the routing-guide members. From here the
    ''' declarations cover the rating structure, rate shopping and more rate-profile child records.
    ''' This member takes only RequestSettings, with no company or subscriber.
    ''' </summary>
    Function GetDataTableStructureForRating(RequestSettings As IDictionary) As DataSet
    ''' <summary>
    ''' intContactServiceIDs is an array, so one call can restrict shopping to several contact
    ''' services. Three Boolean switches control service times, benchmark rates and suppressing the
    ''' no-details message.
    ''' </summary>
    Function ShopRatesForShipment(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, objDSShipmentParameters As DataSet, bGetServiceTimes As Boolean, bIncludeBenchmarkRates As Boolean, bSuppressNoDetailsFoundMessage As Boolean, intRateProfileID As Int32, intContactServiceIDs() As Int32, intAlternateRatesBillToContactID As Int32, strAlternateRatesMethodOfPayment As String, strDirectOrIndirectList As String, strUserName As String) As DataSet
    ''' <summary>
    ''' A fuel surcharge detail covers a Decimal average-amount range and applies a String pricing
    ''' method with a Decimal factor.
    ''' </summary>
    Function SaveRateProfileFuelSurchargeDetail(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileFuelSurchargeID As Int32, intRateProfileID As Int32, decFuelSurchargeAverageAmountFrom As Decimal, decFuelSurchargeAverageAmountTo As Decimal, strFuelSurchargePricingMethod As String, decFuelSurchargePricingMethodFactor As Decimal, strUserName As String) As Int32
    ''' <summary>
    ''' An accessorial ties a charge ID and rate type ID to a rate. A String apply-when condition
    ''' with a Decimal from/to range goes with it, and the result is bounded by minimum and maximum
    ''' charge.
    ''' </summary>
    Function SaveRateProfileAccessorial(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileAccessorialID As Int32, intRateProfileID As Int32, intChargeID As Int32, intRateTypeID As Int32, decRate As Decimal, strApplyWhen As String, decMinimumCharge As Decimal, decMaximumCharge As Decimal, decApplyWhenRangeFrom As Decimal, decApplyWhenRangeTo As Decimal, strUserName As String) As Int32
    Function GetRateProfileAgents(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    ''' <summary>
    ''' Agent, customer inclusion and customer exclusion records are keyed by the rate profile ID
    ''' plus a contact ID, with no record ID of their own. Their saves return a Boolean rather than
    ''' an Int32.
    ''' </summary>
    Function SaveRateProfileAgent(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intAgentContactID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileAgent(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intAgentContactID As Int32, strUserName As String) As Boolean
    Function GetRateProfileCustomers(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    Function GetRateProfileCustomerInclusions(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    Function SaveRateProfileCustomerInclusion(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intCustomerContactID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileCustomerInclusion(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intCustomerContactID As Int32, strUserName As String) As Boolean
    Function GetRateProfileCustomerExclusions(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32) As DataSet
    Function SaveRateProfileCustomerExclusion(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intCustomerContactID As Int32, strUserName As String) As Boolean
    Function DeleteRateProfileCustomerExclusion(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileID As Int32, intCustomerContactID As Int32, strUserName As String) As Boolean

    ''' <summary>
    ''' This read takes strUserName, although the other reads in this contract do not.
    ''' </summary>
    Function GetRateProfilePricingBillToAddress(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfilePricingID As Int32, intBillToContactID As Int32, strUserName As String) As DataSet

    Function DeleteRateProfileCarrierPricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileCarrierPricingID As Int32, strUserName As String) As Boolean
    ''' <summary>
    ''' Carrier pricing links two profiles through intPricingRateProfileID, as customer pricing
    ''' does, but with no method, factor or charge values.
    ''' </summary>
    Function SaveRateProfileCarrierPricing(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intRateProfileCarrierPricingID As Int32, intRateProfileID As Int32, intPricingRateProfileID As Int32, strUserName As String) As Int32

    ''' <summary>
    ''' Takes a customer rate profile ID and a carrier rate profile ID, and answers with a Boolean
    ''' rather than a DataSet.
    ''' </summary>
    Function CheckCustomerRateProfileForCarrierRateProfile(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intCustomerRateProfileID As Int32, intCarrierRateProfileID As Int32) As Boolean

#End Region

End Interface
