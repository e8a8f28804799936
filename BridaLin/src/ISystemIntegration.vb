''' <summary>
''' Declares the contract for system-integration work: order shipping downloads, closeouts and their
''' export, data imports and import history, contact mappings, load invoice tracking, lookup orders
''' and partner shipment confirmations. Every member takes RequestSettings, intCompanyID and
''' intSubscriberID as its first three arguments, so a caller must carry that triple into each call.
''' Find and Get members return a DataSet, except FM_GetQuotes, which returns an Integer. Writes
''' return an Integer or a Boolean depending on the member. An implementing class must supply every
''' member through an Implements clause, so changing a signature here forces the same change in each
''' implementer.
''' </summary>
Public Interface ISystemIntegration
    ''' <summary>
    ''' Search criteria arrive as separate positional arguments: an order number, an open-only flag,
    ''' two Integer date ranges (pickup, then due, each a From/To pair), and then name, state, city
    ''' and zip for each of bill-to, shipper and consignee. State comes before city in every group.
    ''' Adjacent arguments share a type, so a call that swaps city and state still compiles and
    ''' simply filters on the wrong field.
    ''' </summary>
    Function FindOrderShippingDownloads(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strOrderNumber As String, ByVal bOpenOnly As Boolean, ByVal intPickupDateFrom As Integer, ByVal intPickupDateTo As Integer, ByVal intDueDateFrom As Integer, ByVal intDueDateTo As Integer, ByVal strBillToName As String, ByVal strBillToState As String, ByVal strBillToCity As String, ByVal strBillToZip As String, ByVal strShipperName As String, ByVal strShipperState As String, ByVal strShipperCity As String, ByVal strShipperZip As String, ByVal strConsigneeName As String, ByVal strConsigneeState As String, ByVal strConsigneeCity As String, ByVal strConsigneeZip As String) As DataSet
    ''' <summary>
    ''' Fetches by a single intOrderShippingID instead of the search fields that
    ''' FindOrderShippingDownloads takes.
    ''' </summary>
    Function GetOrderShippingDownload(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderShippingID As Integer) As DataSet
    Function GetCloseoutsForExport(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    ''' <summary>
    ''' This is the only member of this interface that takes an intTimeZoneOffset, and it sits next
    ''' to an Integer created-date range. Callers must pass the offset even when they search only by
    ''' intCloseoutID, because no parameter is Optional.
    ''' </summary>
    Function FindCloseouts(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCloseoutID As Integer, ByVal intCreatedDateFrom As Integer, ByVal intCreatedDateTo As Integer, ByVal intTimeZoneOffset As Integer) As DataSet
    Function GetCloseoutDetails(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCloseoutID As Integer) As DataSet
    Function GetDataImports(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' The export type and file name are free strings and the export date is an Integer. The result
    ''' is only a Boolean, so no detail about a failed export comes back through this signature.
    ''' </summary>
    Function ExportCloseout(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCloseoutID As Integer, ByVal strExportType As String, ByVal strExportFileName As String, ByVal intExportDate As Integer) As Boolean

    ''' <summary>
    ''' Two overloads share this name. This one is keyed by order, bill-to and agent contact IDs
    ''' plus PRO number, PRO date and order number, and it takes ten arguments. The next overload
    ''' takes nine, including an audit profile ID, a load DataSet and two screen IDs. Visual Basic
    ''' picks between them by argument count and type.
    ''' </summary>
    Function GetCustomDataImportInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderContactID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal strPRONumber As String, ByVal intPRODate As Integer, ByVal strOrderNumber As String, ByVal strUserName As String) As DataSet 'CCA-911
    ''' <summary>
    ''' objDSLoad is passed ByVal, but DataSet is a reference type. The implementation therefore
    ''' works on the caller's own object, and any change it makes to that object's tables is visible
    ''' to the caller afterwards.
    ''' </summary>
    Function GetCustomDataImportInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAuditProfileID As Integer, ByVal objDSLoad As DataSet, ByVal intLoadInvoiceScreenID As Integer, ByVal intLoadOrderScreenID As Integer, ByVal strRetrieveValue As String, ByVal strUserName As String) As DataSet
    Function GetOrderShippingUser(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderShippingUserID As Integer) As DataSet

    ''' <summary>
    ''' This overload filters only by bUnmappedOnly. The next one looks a mapping up by mapping ID,
    ''' data import ID, search context, and the code, name and address strings.
    ''' </summary>
    Function GetSystemIntegrationContactMapping(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal bUnmappedOnly As Boolean, ByVal strUserName As String) As DataSet 'DD-205,DD-284
    ''' <summary>
    ''' Its arguments match SaveSystemIntegrationContactMapping up to strCountry. The same values
    ''' gathered for a lookup can therefore be passed to a save, which adds intContactID and
    ''' intContactServiceID before strUserName.
    ''' </summary>
    Function GetSystemIntegrationContactMapping(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intSystemIntegrationContactMappingID As Integer, ByVal intDataImportID As Integer, ByVal strContactSearchContext As String, ByVal strCode As String, ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strUserName As String) As DataSet 'DD-672
    ''' <summary>
    ''' Takes no filter beyond company, subscriber and user name.
    ''' </summary>
    Function GetLoadInvoicesForTrackingUpdate(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As DataSet 'I-1007
    ''' <summary>
    ''' Returns an Integer, whereas SaveLoadInvoiceTracking, which follows, returns a Boolean.
    ''' Callers must not treat the two save results alike.
    ''' </summary>
    Function SaveSystemIntegrationContactMapping(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intSystemIntegrationContactMappingID As Integer, ByVal intDataImportID As Integer, ByVal strContactSearchContext As String, ByVal strCode As String, ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal intContactID As Integer, ByVal intContactServiceID As Integer, ByVal strUserName As String) As Integer 'DD-672
    'I-1007
    Function SaveLoadInvoiceTracking(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLoadInvoiceID As Integer, ByVal strTrackingStatus As String, ByVal strTrackingNote As String, ByVal strTrackingLocation As String, ByVal strStatusDate As String, ByVal bIsCurrent As Boolean) As Boolean

    ''' <summary>
    ''' Takes both intDataImportHistoryID and intDataImportID, along with the file name, file
    ''' location and archive location, and returns an Integer. The status and EDI updates below also
    ''' take an intDataImportHistoryID, so callers need that ID in hand before making either update.
    ''' </summary>
    Function SaveDataImportHistory(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDataImportHistoryID As Integer, ByVal intDataImportID As Integer, ByVal strDataImportFileName As String, ByVal strDataImportFileLocation As String, ByVal strDataImportArchiveLocation As String, ByVal strUserName As String) As Integer
    Function UpdateDataImportHistoryStatus(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDataImportID As Integer, ByVal intDataImportHistoryID As Integer, ByVal strDataImportStatus As String, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' EDI file date and time arrive as strings rather than the Integer dates used by the searches
    ''' in this interface. The control number is an Integer.
    ''' </summary>
    Function UpdateDataImportHistoryEDIValues(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDataImportHistoryID As Integer, ByVal strEDIFunctionalIdentifier As String, ByVal strEDIFileDate As String, ByVal strEDIFileTime As String, ByVal strEDIResponsibilityAgencyCode As String, ByVal strEDIVersionCode As String, ByVal intEDIControlNumber As Integer, ByVal strUserName As String) As Boolean
    Function GetDataImportHistory(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDataImportHistoryID As Integer, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As DataSet

    Function FM_GetBookingInformation(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strBookingNumber As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Although its name starts with Get, it returns an Integer rather than a DataSet, and
    ''' intLastQuoteNumber is its only filter.
    ''' </summary>
    Function FM_GetQuotes(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intLastQuoteNumber As Integer, ByVal strUserName As String) As Integer

    ''' <summary>
    ''' This shorter overload lacks the strBillToPhone, strShipToPhone and strSpecialInstructions
    ''' arguments that the next one adds. Both overloads consist mostly of adjacent strings, so
    ''' Visual Basic tells them apart by argument count, and a misplaced string lands silently in
    ''' the wrong field.
    ''' </summary>
    Function SaveLookupOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderContactID As Integer, ByVal strOrderNumber As String, ByVal strCustomerNumber As String, ByVal intPickupDate As Integer, ByVal strPONumber As String, ByVal strBillToName As String, ByVal strShipToName As String, ByVal strShipToStreet1 As String, ByVal strShipToStreet2 As String, ByVal strShipToStreet3 As String, ByVal strShipToCity As String, ByVal strShipToState As String, ByVal strShipToZipCode As String) As Integer 'DD-205
    Function SaveLookupOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderContactID As Integer, ByVal strOrderNumber As String, ByVal strCustomerNumber As String, ByVal intPickupDate As Integer, ByVal strPONumber As String, ByVal strBillToName As String, ByVal strBillToPhone As String, ByVal strShipToName As String, ByVal strShipToStreet1 As String, ByVal strShipToStreet2 As String, ByVal strShipToStreet3 As String, ByVal strShipToCity As String, ByVal strShipToState As String, ByVal strShipToZipCode As String, ByVal strShipToPhone As String, ByVal strSpecialInstructions As String) As Integer 'DD-1125
    ''' <summary>
    ''' Keyed by the same intOrderContactID and strOrderNumber pair that both SaveLookupOrder
    ''' overloads take.
    ''' </summary>
    Function GetLookupOrder(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intOrderContactID As Integer, ByVal strOrderNumber As String) As DataSet
    ''' <summary>
    ''' Returns a String, not a Boolean or an ID. The required ship date is an Integer while the
    ''' ship time is a String, and freight cost is the only Decimal argument in this interface.
    ''' </summary>
    Function SendShipmentConfirmationToPartner(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strPartnerCode As String, ByVal strShipmentReferenceNumber As String, ByVal intRequiredShipDate As Integer, ByVal strRequiredShipTime As String, ByVal strPRONumber As String, ByVal strCarrierSCAC As String, ByVal decFreightCost As Decimal, ByVal strUserName As String) As String
End Interface
