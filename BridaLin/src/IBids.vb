' Declares the bid operations of a service: saving, reading and deleting bids and bid charges,
' sending bid requests and rejections by email or connection, and keeping load-board postings with
' their notes. As in the other interfaces, each member takes a RequestSettings dictionary first,
' most take company and subscriber IDs next, and writes end with strUserName. Three board-specific
' posting groups share one shape: a get by posting ID, a list by bid ID filtered by bIsMostRecent,
' and two Save overloads, one for the posting fields and one that records a transmission date,
' time and file name. Bids are the common key, joining postings, notes and status updates.
Imports System.Data
Imports System.Collections
Public Interface IBids
    ''' <summary>
    ''' The whole bid travels as a DataSet, and an Int32 comes back.
    ''' </summary>
    Function SaveBid(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSBid As DataSet, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' bToggleFlagValue picks the direction of the change, and the sender's email address is passed
    ''' in with it.
    ''' </summary>
    Function ToggleBidSentDate(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal bToggleFlagValue As Boolean, ByVal strSentByEmailAddress As String, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Same toggle pattern as the sent-date member, without an email address.
    ''' </summary>
    Function ToggleRejectionNotificationSentDate(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal bToggleFlagValue As Boolean, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Unlike SaveBid, this takes the bid DataSet and returns only Boolean, with no key.
    ''' </summary>
    Function SaveNewBidRequests(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSBid As DataSet, ByVal strUserName As String) As Boolean
    Function GetBid(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32) As DataSet
    ''' <summary>
    ''' Filters bids by load, customer order and load invoice IDs.
    ''' </summary>
    Overloads Function GetBids(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal intCustomerOrderID As Int32, ByVal intLoadInvoiceID As Int32) As DataSet
    ''' <summary>
    ''' Adds bHasAmountOnly after the three filter IDs. Callers pick this overload by passing seven
    ''' arguments instead of six.
    ''' </summary>
    Overloads Function GetBids(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal intCustomerOrderID As Int32, ByVal intLoadInvoiceID As Int32, ByVal bHasAmountOnly As Boolean) As DataSet
    Function DeleteBid(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal strUserName As String) As Boolean
    Function DeleteBidCharge(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidChargeID As Int32, ByVal strUserName As String) As Boolean


    Function GetInternetTruckstopPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intInternetTruckstopPostingID As Int32) As DataSet
    Function GetInternetTruckstopPostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal bIsMostRecent As Boolean) As DataSet
    ''' <summary>
    ''' Field overload for the first posting group. It carries route (cities and states), distance,
    ''' weight, length, stops, payment, pickup and delivery dates as Int32 with times as String,
    ''' equipment code, contact details, quantity and load number, keyed by posting ID and bid ID
    ''' with a strAction string.
    ''' </summary>
    Overloads Function SaveInternetTruckstopPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intInternetTruckstopPostingID As Int32, ByVal intBidID As Int32, ByVal strAction As String, ByVal strGetLoadedUserName As String, ByVal strStartingCity As String, ByVal strStartingState As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal decDistance As Decimal, ByVal decWeight As Decimal, ByVal decLength As Decimal, ByVal intStops As Int32, ByVal decPaymentAmount As Decimal, ByVal intPickupDate As Int32, ByVal strPickupTime As String, ByVal intDeliveryDate As Int32, ByVal strDeliveryTime As String, ByVal strEquipmentCode As String, ByVal strSpecialInformation As String, ByVal strPartialOrFull As String, ByVal strPointOfContact As String, ByVal strPointOfContactPhone As String, ByVal intQuantity As Int32, ByVal intLoadNumber As Int32, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Transmission overload. It shares only the first four parameters with the field overload and
    ''' records an Int32 date, a String time and a file name.
    ''' </summary>
    Overloads Function SaveInternetTruckstopPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intInternetTruckstopPostingID As Int32, ByVal intTransmissionDate As Int32, ByVal strTransmissionTime As String, ByVal strTransmissionFileName As String, ByVal strUserName As String) As Int32

    Function GetGetLoadedPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intGetLoadedPostingID As Int32) As DataSet
    Function GetGetLoadedPostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal bIsMostRecent As Boolean) As DataSet
    ''' <summary>
    ''' Same field list as the first group's save, plus an email address after the board user name.
    ''' </summary>
    Overloads Function SaveGetLoadedPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intGetLoadedPostingID As Int32, ByVal intBidID As Int32, ByVal strAction As String, ByVal strGetLoadedUserName As String, ByVal strGetLoadedEmailAddress As String, ByVal strStartingCity As String, ByVal strStartingState As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal decDistance As Decimal, ByVal decWeight As Decimal, ByVal decLength As Decimal, ByVal intStops As Int32, ByVal decPaymentAmount As Decimal, ByVal intPickupDate As Int32, ByVal strPickupTime As String, ByVal intDeliveryDate As Int32, ByVal strDeliveryTime As String, ByVal strEquipmentCode As String, ByVal strSpecialInformation As String, ByVal strPartialOrFull As String, ByVal strPointOfContact As String, ByVal strPointOfContactPhone As String, ByVal intQuantity As Int32, ByVal intLoadNumber As Int32, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Transmission overload, with the same shape as in the other posting groups.
    ''' </summary>
    Overloads Function SaveGetLoadedPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intGetLoadedPostingID As Int32, ByVal intTransmissionDate As Int32, ByVal strTransmissionTime As String, ByVal strTransmissionFileName As String, ByVal strUserName As String) As Int32

    Function GetDATPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intDATPostingID As Int32) As DataSet
    Function GetDATPostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal bIsMostRecent As Boolean) As DataSet
    ''' <summary>
    ''' The widest save. Besides the shared route and load fields, it adds account, sub-account,
    ''' phone, user name and password strings for the board, zip codes for both ends, and a Decimal
    ''' cube value.
    ''' </summary>
    Overloads Function SaveDATPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intDATPostingID As Int32, ByVal intBidID As Int32, ByVal strAction As String, ByVal strDATUserName As String, ByVal strDATPassword As String, ByVal strDATAccountNumber As String, ByVal strDATSubAccountNumber As String, ByVal strDATPhoneNumber As String, ByVal strStartingCity As String, ByVal strStartingState As String, ByVal strStartingZip As String, ByVal strDestinationCity As String, ByVal strDestinationState As String, ByVal strDestinationZip As String, ByVal decDistance As Decimal, ByVal decWeight As Decimal, ByVal decLength As Decimal, ByVal intStops As Int32, ByVal decCube As Decimal, ByVal decPaymentAmount As Decimal, ByVal intPickupDate As Int32, ByVal strPickupTime As String, ByVal intDeliveryDate As Int32, ByVal strDeliveryTime As String, ByVal strEquipmentCode As String, ByVal strSpecialInformation As String, ByVal strPartialOrFull As String, ByVal strPointOfContact As String, ByVal strPointOfContactPhone As String, ByVal intQuantity As Int32, ByVal intLoadNumber As Int32, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Transmission overload, again keyed only by posting ID.
    ''' </summary>
    Overloads Function SaveDATPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intDATPostingID As Int32, ByVal intTransmissionDate As Int32, ByVal strTransmissionTime As String, ByVal strTransmissionFileName As String, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Board-neutral posting record keyed by posting ID and bid ID, with an active flag and an
    ''' outcome string.
    ''' </summary>
    Function SaveLoadBoardPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadBoardPostingID As Int32, ByVal intBidID As Int32, ByVal bIsActive As Boolean, ByVal strOutcome As String, ByVal strUserName As String) As Int32

    ''' <summary>
    ''' Takes the load, order and invoice IDs plus an Int32 array of bid IDs, and returns a DataSet
    ''' rather than a status.
    ''' </summary>
    Function UpdateBidValues(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal intCustomerOrderID As Int32, ByVal intLoadInvoiceID As Int32, ByVal intBidIDs() As Int32, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Sends the bids in objDSBids with a report chosen by strReportKey, whose parameters come in
    ''' their own DataSet. intReportFormat and strAttachmentFileName shape the attachment, and
    ''' bAllowOnlineEntry is passed with the message fields.
    ''' </summary>
    Function SendEmailBids(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSBids As DataSet, ByVal strReportKey As String, ByVal objDSParameters As DataSet, ByVal strFromAddress As String, ByVal strCCAddress As String, ByVal strBCCAddress As String, ByVal strSubject As String, ByVal strMessageBody As String, ByVal bAllowOnlineEntry As Boolean, ByVal strAttachmentFileName As String, ByVal intReportFormat As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The connection path takes bids and items as two DataSets. It also takes flags for showing
    ''' detailed addresses and for allowing online bid submission.
    ''' </summary>
    Function SendConnectBids(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSBids As DataSet, ByVal objDSItems As DataSet, ByVal bShowDetailedAddressInfo As Boolean, ByVal bAllowOnlineBidSubmission As Boolean, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Identified by load, invoice and order IDs plus the selected bid's ID. It returns an Int32
    ''' array, unlike the Boolean of the email variant below.
    ''' </summary>
    Function SendBidRejectionNotifications(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strFromEmailAddress As String, ByVal intLoadID As Int32, ByVal intLoadInvoiceID As Int32, ByVal intCustomerOrderID As Int32, ByVal intSelectedBidID As Int32, ByVal strUserName As String) As Int32()
    ''' <summary>
    ''' Takes the bids as a DataSet with explicit from, CC, BCC, subject and body strings.
    ''' </summary>
    Function SendBidRejectionEmails(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal objDSBids As DataSet, ByVal strFromAddress As String, ByVal strCCAddress As String, ByVal strBCCAddress As String, ByVal strSubject As String, ByVal strMessageBody As String, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Takes only RequestSettings, with no company or subscriber scope.
    ''' </summary>
    Function GetLoadBoardPostings_AllCompanies(ByVal RequestSettings As IDictionary) As DataSet
    Function GetLoadBoardPostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32) As DataSet
    Function GetLoadBoardPosting(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadBoardPostingID As Int32) As DataSet
    Function GetLoadBoardPostingByBidID(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32) As DataSet

    ''' <summary>
    ''' The notes ID is the last parameter, after the contact fields and strCreatedByUserName. An
    ''' Int32 comes back.
    ''' </summary>
    Function SaveLoadBoardPostingNotes(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadBoardPostingID As Int32, ByVal strLoadBoardPostingContactName As String, ByVal strLoadBoardPostingContactCompany As String, ByVal strLoadBoardPostingContactPhoneNumber As String, ByVal strLoadBoardPostingContactEmailAddress As String, ByVal strLoadBoardPostingNoteText As String, ByVal strCreatedByUserName As String, ByVal intLoadBoardPostingNotesID As Int32) As Int32

    ''' <summary>
    ''' The new status is a free-form String, not a code.
    ''' </summary>
    Function UpdateBidStatus(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intBidID As Int32, ByVal strBidStatus As String, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Overload keyed by strUserName alone.
    ''' </summary>
    Overloads Function GetActivePostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Adds strCreatedUserName before strUserName. Both are Strings, so the overloads are told
    ''' apart by count, four arguments against five.
    ''' </summary>
    Overloads Function GetActivePostings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strCreatedUserName As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Addressed by distribution list ID with from, subject and body strings. Returns an Int32
    ''' array.
    ''' </summary>
    Function SendPostInvitationToDistributionList(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intDistributionListID As Int32, ByVal strEmailFrom As String, ByVal strSubject As String, ByVal strBody As String, ByVal strUserName As String) As Int32()

    ''' <summary>
    ''' Like the all-companies posting list, this takes only RequestSettings.
    ''' </summary>
    Function GetLoadBoardEquipmentPostings_AllCompanies(ByVal RequestSettings As IDictionary) As DataSet
    ''' <summary>
    ''' Takes the load invoice and the assigned carrier's bid ID.
    ''' </summary>
    Function DeleteRateshopBids(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadInvoiceID As Int32, ByVal intAssignedCarrierBidID As Int32, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Scoped to one load, and returns a DataSet.
    ''' </summary>
    Function AttachOrphanBidsToLoadInvoices(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intLoadID As Int32, ByVal strUserName As String) As DataSet
End Interface
