' Declares what a contacts service must offer for contact records and the records attached to
' them: persons, addresses, services, sales reps, equipment types, groups, items, distribution
' lists, charge GL codes, agents with their accounts and PRO numbers, credit cards, events and
' notifications. Every member takes a RequestSettings dictionary, a company ID and a subscriber ID
' as its first three arguments. Get and Find members return a DataSet, except GetNewContactCode,
' which returns a String; saves return Integer or Boolean. Overloads are told apart only by
' argument count or by the type at one position, so parameter order is part of the contract. Only
' the two single-notification members take a SqlCommand, which is what the SqlClient import
' serves.
Imports System.Collections.Generic
Imports System.Data.SqlClient


Public Interface IContacts

#Region "Contact"

    ''' <summary>
    ''' The contact arrives as one DataSet, and the child kinds each get their own Integer array
    ''' (address, person, service, sales rep and item IDs, plus intEquipmentTypeIDs), with three
    ''' scalar default screen IDs before them. All the arrays share one type, so passing two of them
    ''' in swapped positions still compiles and binds. This form has 14 parameters.
    ''' </summary>
    Function SaveContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal intDefaultContactPersonScreenID As Integer, ByVal intDefaultContactServiceScreenID As Integer, ByVal intDefaultContactItemScreenID As Integer, ByVal intEquipmentTypeIDs As Integer(), ByVal intDeleteContactAddressIDs As Integer(), ByVal intDeleteContactPersonIDs As Integer(), ByVal intDeleteContactServiceIDs As Integer(), ByVal intDeleteContactSalesRepIDs As Integer(), ByVal intDeleteContactItems As Integer(), ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Same as the previous overload with intDeleteContactNotifications inserted just before
    ''' strUserName, giving 15 parameters. A caller that supplies 14 arguments binds to the older
    ''' form, and no notification array reaches the implementation at all.
    ''' </summary>
    Function SaveContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal intDefaultContactPersonScreenID As Integer, ByVal intDefaultContactServiceScreenID As Integer, ByVal intDefaultContactItemScreenID As Integer, ByVal intEquipmentTypeIDs As Integer(), ByVal intDeleteContactAddressIDs As Integer(), ByVal intDeleteContactPersonIDs As Integer(), ByVal intDeleteContactServiceIDs As Integer(), ByVal intDeleteContactSalesRepIDs As Integer(), ByVal intDeleteContactItems As Integer(), ByVal intDeleteContactNotifications As Integer(), ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Two adjacent Integer report IDs, intLoadInvoiceReportID then intInvoiceReportID, are
    ''' followed by three String values for one contact ID. Swapping the two IDs compiles silently.
    ''' GetContactBillAsDetails reads by the same intContactID.
    ''' </summary>
    Function SaveContactBillAsDetails(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intLoadInvoiceReportID As Integer, ByVal intInvoiceReportID As Integer, ByVal strInvoiceHeaderText As String, ByVal strInvoiceRemitTo As String, ByVal strFinanceChargeText As String, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The person record's own ID comes before its owning contact ID, both Integer. The contact ID
    ''' is followed by six person String fields and the user name, giving 12 parameters.
    ''' </summary>
    Function SaveContactPerson(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactPersonID As Integer, ByVal intContactID As Integer, ByVal strContactPersonName As String, ByVal strContactPersonCountry As String, ByVal strContactPersonPhone As String, ByVal strContactPersonFax As String, ByVal strContactPersonEmail As String, ByVal strContactPersonMobile As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Adds strContactPersonComments before strUserName, giving 13 parameters. Because every
    ''' trailing argument is a String, the argument count alone decides between this form and the
    ''' 12-parameter form.
    ''' </summary>
    Function SaveContactPerson(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactPersonID As Integer, ByVal intContactID As Integer, ByVal strContactPersonName As String, ByVal strContactPersonCountry As String, ByVal strContactPersonPhone As String, ByVal strContactPersonFax As String, ByVal strContactPersonEmail As String, ByVal strContactPersonMobile As String, ByVal strContactPersonComments As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' The contact ID comes before the person ID here, the reverse of SaveContactPerson's order.
    ''' Both are Integer, so mixing up the two orders still compiles.
    ''' </summary>
    Function SaveContactDefaultContactPerson(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intContactPersonID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Mirrors SaveContactDefaultContactPerson for services: the contact ID comes first, then the
    ''' one child ID, and the result is Boolean.
    ''' </summary>
    Function SaveContactDefaultContactService(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intContactServiceID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes one equipment type ID per call and no strUserName, unlike the intEquipmentTypeIDs
    ''' array that SaveContact accepts.
    ''' </summary>
    Function SaveContactEquipmentType(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intEquipmentTypeID As Integer) As Boolean
    ''' <summary>
    ''' Declared as a Sub, so callers get no result back. Its counterpart DeleteContactFromGroup,
    ''' with the identical parameter list, returns an Integer instead.
    ''' </summary>
    Sub SaveContactToGroup(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intContactGroupID As Integer, ByVal strUserName As String)
    ''' <summary>
    ''' Three adjacent Integer IDs (the link record, the contact and the sales rep) come before a
    ''' Decimal commission percentage. Argument order is the only thing that keeps the three IDs
    ''' apart.
    ''' </summary>
    Function SaveContactSalesRep(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactSalesRepID As Integer, ByVal intContactID As Integer, ByVal intSalesRepID As Integer, ByVal decCommissionPercentage As Decimal, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Unlike the other Delete members, which return Boolean, this one returns an Integer.
    ''' </summary>
    Function DeleteContactFromGroup(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intContactGroupID As Integer, ByVal strUserName As String) As Integer
    Function DeleteContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes only the person record's ID, without the owning contact ID.
    ''' </summary>
    Function DeleteContactPerson(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactPersonID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Works at contact level: it takes the contact ID and no equipment type ID, so it cannot
    ''' target a single type.
    ''' </summary>
    Function DeleteContactEquipmentTypes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The plural form is keyed by contact ID and, unlike its singular sibling, takes no
    ''' strUserName.
    ''' </summary>
    Function DeleteContactSalesReps(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As Boolean
    Function DeleteContactService(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactServiceID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The singular form is keyed by the link record's ID (intContactSalesRepID) rather than the
    ''' contact ID.
    ''' </summary>
    Function DeleteContactSalesRep(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactSalesRepID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The shortest FindContacts form has no text criteria. It takes a contact group, seven role
    ''' flags and a web login ID, for 12 parameters in all.
    ''' </summary>
    Function FindContacts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactGroupID As Integer, ByVal bIsShipper As Boolean, ByVal bIsConsignee As Boolean, ByVal bIsBillTo As Boolean, ByVal bIsAgent As Boolean, ByVal bIsAirline As Boolean, ByVal bIsBillAs As Boolean, ByVal bIsTFConnector As Boolean, ByVal intWebLoginID As Integer) As DataSet
    ''' <summary>
    ''' Keyed by a SCAC code String and strUserName. GetContactsBySCACCode takes the same code with
    ''' intWebLoginID in that slot instead, and GetServiceGuides is a third member keyed by a SCAC
    ''' code.
    ''' </summary>
    Function GetCarrierBySCAC(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' The text-criteria form has 25 parameters: nine Strings (code through strTFConnector), the
    ''' group ID, the same seven flags, equipment type, service mode, web login, service description
    ''' and bActiveOnly. strTFConnector as a String sits alongside the Boolean bIsTFConnector.
    ''' </summary>
    Function FindContacts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String, ByVal strContactName As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal strContactZip As String, ByVal strContactCountry As String, ByVal strContactPhone As String, ByVal strParentBillToContactCode As String, ByVal strTFConnector As String, ByVal intContactGroupID As Integer, ByVal bIsShipper As Boolean, ByVal bIsConsignee As Boolean, ByVal bIsBillTo As Boolean, ByVal bIsAgent As Boolean, ByVal bIsAirline As Boolean, ByVal bIsBillAs As Boolean, ByVal bIsTFConnector As Boolean, ByVal intEquipmentTypeID As Integer, ByVal intServiceModeID As Integer, ByVal intWebLoginID As Integer, ByVal strServiceDescription As String, ByVal bActiveOnly As Boolean) As DataSet
    ''' <summary>
    ''' Appends bIsExpedited, giving 26 parameters.
    ''' </summary>
    Function FindContacts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String, ByVal strContactName As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal strContactZip As String, ByVal strContactCountry As String, ByVal strContactPhone As String, ByVal strParentBillToContactCode As String, ByVal strTFConnector As String, ByVal intContactGroupID As Integer, ByVal bIsShipper As Boolean, ByVal bIsConsignee As Boolean, ByVal bIsBillTo As Boolean, ByVal bIsAgent As Boolean, ByVal bIsAirline As Boolean, ByVal bIsBillAs As Boolean, ByVal bIsTFConnector As Boolean, ByVal intEquipmentTypeID As Integer, ByVal intServiceModeID As Integer, ByVal intWebLoginID As Integer, ByVal strServiceDescription As String, ByVal bActiveOnly As Boolean, ByVal bIsExpedited As Boolean) As DataSet
    ''' <summary>
    ''' Appends strMCNumber after bIsExpedited, giving 27 parameters. A call's argument count
    ''' therefore picks exactly one of the three text forms.
    ''' </summary>
    Function FindContacts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String, ByVal strContactName As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal strContactZip As String, ByVal strContactCountry As String, ByVal strContactPhone As String, ByVal strParentBillToContactCode As String, ByVal strTFConnector As String, ByVal intContactGroupID As Integer, ByVal bIsShipper As Boolean, ByVal bIsConsignee As Boolean, ByVal bIsBillTo As Boolean, ByVal bIsAgent As Boolean, ByVal bIsAirline As Boolean, ByVal bIsBillAs As Boolean, ByVal bIsTFConnector As Boolean, ByVal intEquipmentTypeID As Integer, ByVal intServiceModeID As Integer, ByVal intWebLoginID As Integer, ByVal strServiceDescription As String, ByVal bActiveOnly As Boolean, ByVal bIsExpedited As Boolean, ByVal strMCNumber As String) As DataSet
    ''' <summary>
    ''' Shares the role flags and the equipment and service filters with FindContacts. It drops the
    ''' zip, country, phone, web login and active-only criteria, adds intDistributionListID and
    ''' strContactPersonName, and moves intContactGroupID to the end.
    ''' </summary>
    Function FindContactPersons(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String, ByVal strContactName As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal bIsShipper As Boolean, ByVal bIsConsignee As Boolean, ByVal bIsBillTo As Boolean, ByVal bIsAgent As Boolean, ByVal bIsAirline As Boolean, ByVal bIsBillAs As Boolean, ByVal bIsTFConnector As Boolean, ByVal intEquipmentTypeID As Integer, ByVal intServiceModeID As Integer, ByVal strServiceDescription As String, ByVal intDistributionListID As Integer, ByVal strContactPersonName As String, ByVal intContactGroupID As Integer) As DataSet
    ''' <summary>
    ''' With four arguments only this overload fits. A fifth Boolean argument matches this form
    ''' exactly, while a fifth Integer argument matches the web-login form below, and the optional
    ''' flag then defaults to False there.
    ''' </summary>
    Function GetContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, Optional ByVal bReturnAllContactTables As Boolean = False) As DataSet
    Function GetContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intWebLoginID As Integer, Optional ByVal bReturnAllContactTables As Boolean = False) As DataSet
    ''' <summary>
    ''' Looks a contact up by its code String rather than its Integer ID. A String fourth argument
    ''' selects this form or the next one.
    ''' </summary>
    Function GetContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String) As DataSet
    ''' <summary>
    ''' Adds intWebLoginID after the code, the same way the Integer-ID overloads do.
    ''' </summary>
    Function GetContact(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strContactCode As String, ByVal intWebLoginID As Integer) As DataSet
    Function GetContactsBySCACCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal intWebLoginID As Integer) As DataSet
    ''' <summary>
    ''' Lists the persons for a contact ID, while GetContactPerson below takes a single person ID.
    ''' </summary>
    Function GetContactPersons(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    Function GetContactPerson(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactPersonID As Integer) As DataSet
    Function GetContactBillAsDetails(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    ''' <summary>
    ''' The Boolean bReturnAllEquipmentTypes is required here, with no default.
    ''' </summary>
    Function GetContactEquipmentTypes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal bReturnAllEquipmentTypes As Boolean) As DataSet
    Function GetContactServices(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    ''' <summary>
    ''' Keyed by the service record's ID; GetContactServices above is keyed by the contact ID.
    ''' </summary>
    Function GetContactService(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactServiceID As Integer) As DataSet
    Function GetContactSalesReps(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    ''' <summary>
    ''' Without a contact ID; the next overload adds one, and the argument count picks between them.
    ''' </summary>
    Function GetContactGroups(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function GetContactGroups(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    Function GetContactGroup(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactGroupID As Integer) As DataSet
    ''' <summary>
    ''' The group ID and name are taken together, so one signature covers any group ID value, and
    ''' the result is an Integer.
    ''' </summary>
    Function SaveContactGroup(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactGroupID As Integer, ByVal strContactGroupName As String, ByVal strUserName As String) As Integer
    Function DeleteContactGroup(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactGroupID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Beyond the common three, it takes only strUserName, with no contact or code filter.
    ''' </summary>
    Function GetTFTrackCarriers(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Takes nothing beyond the common three, so it cannot filter by contact.
    ''' </summary>
    Function GetContactAddressTypes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    ''' <summary>
    ''' Addresses are keyed by contact ID here, and the deletes are passed as
    ''' intDeleteContactAddressIDs in SaveContact.
    ''' </summary>
    Function GetContactAddresses(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strUserName As String) As DataSet
    Function GetServiceGuides(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' The three GetContactItems overloads add one trailing argument each: first
    ''' strItemDescription, then bReturnParentItems. With 4, 5 or 6 arguments, each count matches
    ''' exactly one of them.
    ''' </summary>
    Function GetContactItems(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer) As DataSet
    Function GetContactItems(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strItemDescription As String) As DataSet
    Function GetContactItems(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strItemDescription As String, ByVal bReturnParentItems As Boolean) As DataSet
    Function GetContactItem(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactItemID As Integer) As DataSet
    ''' <summary>
    ''' Takes the whole list as one DataSet, with no separate delete-ID arrays as SaveContact has,
    ''' and returns an Integer.
    ''' </summary>
    Function SaveDistributionList(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDSDistributionList As DataSet, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Both criteria are Strings, one for the list name and one for recipient information.
    ''' </summary>
    Function FindDistributionLists(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strDistributionListName As String, ByVal strRecipientInfo As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' bReturnAllTables is required here, while GetContact's equivalent flag is Optional with a
    ''' default of False.
    ''' </summary>
    Function GetDistributionList(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDistributionListID As String, ByVal bReturnAllTables As Boolean, ByVal strUserName As String) As DataSet
    Function DeleteDistributionList(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDistributionListID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Five adjacent Integer IDs: the record, contact, charge, charge GL code and cost GL code.
    ''' Only their order distinguishes them, so a swap compiles unnoticed.
    ''' </summary>
    Function SaveContactChargeGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactChargeGLCodeID As Integer, ByVal intContactID As Integer, ByVal intChargeID As Integer, ByVal intChargeGLCodeID As Integer, ByVal intCostGLCodeID As Integer, ByVal strUserName As String) As Integer
    Function DeleteContactChargeGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactChargeGLCodeID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes both the record ID and the contact ID as filters, in that order.
    ''' </summary>
    Function GetContactChargeGLCodes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactChargeGLCodeID As Integer, ByVal intContactID As Integer) As DataSet
    ''' <summary>
    ''' The next and max PRO numbers are Strings, so any numeric comparison between them belongs to
    ''' the implementation. bIsByTerminal goes with the per-terminal records saved through
    ''' SaveContactAgentPRONumberTerminal. This form has 14 parameters.
    ''' </summary>
    Function SaveContactAgentPRONumber(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strNextPRONumber As String, ByVal strMaxPRONumber As String, ByVal bRequiresTerminalPrefix As Boolean, ByVal strCharacterAfterPrefix As String, ByVal bRequiresCheckDigit As Boolean, ByVal bIsByTerminal As Boolean, ByVal intContactAgentAccountID As Integer, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Inserts strStartPRONumber and an Integer intIssuedDate between intAgentContactID and
    ''' strNextPRONumber, giving 16 parameters.
    ''' </summary>
    Function SaveContactAgentPRONumber(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strStartPRONumber As String, ByVal intIssuedDate As Integer, ByVal strNextPRONumber As String, ByVal strMaxPRONumber As String, ByVal bRequiresTerminalPrefix As Boolean, ByVal strCharacterAfterPrefix As String, ByVal bRequiresCheckDigit As Boolean, ByVal bIsByTerminal As Boolean, ByVal intContactAgentAccountID As Integer, ByVal strUserName As String) As Integer
    Function DeleteContactAgentPRONumber(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes two Integer filters (the PRO-number record and the contact); the next overload takes
    ''' only intContactAgentAccountID. So two Integers after the common three select this form, and
    ''' one selects the other.
    ''' </summary>
    Function GetContactAgentPRONumbers(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberID As Integer, ByVal intContactID As Integer) As DataSet
    Function GetContactAgentPRONumbers(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentAccountID As Integer) As DataSet
    Function GetContactAgents(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentID As Integer, ByVal intContactID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Adds intAgentContactID after intContactID, so the agent can be filtered from both sides of
    ''' the link.
    ''' </summary>
    Function GetContactAgents(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strUserName As String) As DataSet
    Function DeleteContactAgent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Filters by four Integer IDs (account, agent link, bill-to contact and agent contact) and by
    ''' two Strings, the description and the number.
    ''' </summary>
    Function GetContactAgentAccounts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentAccountID As Integer, ByVal intContactAgentID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal strAccountDescription As String, ByVal strAccountNumber As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' The web site and web service login, password and access-key values all travel as ordinary
    ''' String arguments next to one another.
    ''' </summary>
    Function SaveContactAgent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strWebSiteUserName As String, ByVal strWebSitePassword As String, ByVal strWebServiceUserName As String, ByVal strWebServicePassword As String, ByVal strWebServiceAccessKey As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Keyed by intContactAgentID, the agent link, rather than a contact ID, followed by nine
    ''' account String fields.
    ''' </summary>
    Function SaveContactAgentAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentAccountID As Integer, ByVal intContactAgentID As Integer, ByVal strAccountDescription As String, ByVal strAccountNumber As String, ByVal strAccountName As String, ByVal strAccountStreet As String, ByVal strAccountCity As String, ByVal strAccountState As String, ByVal strAccountZip As String, ByVal strAccountCountry As String, ByVal strAccountPhone As String, ByVal strUserName As String) As Integer
    Function DeleteContactAgentAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentAccountID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Takes only the two contact IDs (contact and agent contact), unlike GetContactAgentAccounts'
    ''' fuller filter set.
    ''' </summary>
    Function FindContactAgentAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Carries its own strNextPRONumber and strMaxPRONumber pair per strTerminalCode, under the
    ''' parent intContactAgentPRONumberID.
    ''' </summary>
    Function SaveContactAgentPRONumberTerminal(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberTerminalID As Integer, ByVal intContactAgentPRONumberID As Integer, ByVal strTerminalCode As String, ByVal strNextPRONumber As String, ByVal strMaxPRONumber As String, ByVal strUserName As String) As Integer
    Function DeleteContactAgentPRONumberTerminal(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactAgentPRONumberTerminalID As Integer, ByVal strUserName As String) As Boolean
    Function GetContactCreditCards(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCreditCardID As Integer, ByVal intContactID As Integer, ByVal strCreditCardName As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Like SaveContactEvent, it takes the record as a DataSet and returns an Integer.
    ''' </summary>
    Function SaveCreditCard(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal strUserName As String) As Integer
    Function GetContactEvents(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactEventID As Integer, ByVal intContactID As Integer, ByVal intContactEventTypeID As Integer, ByVal strUserName As String) As DataSet
    Function DeleteContactEvent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactEventID As Integer, ByVal strUserName As String) As Boolean
    Function SaveContactEvent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Takes only the common three arguments and returns a String code, not an Integer ID.
    ''' </summary>
    Function GetNewContactCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As String
    ''' <summary>
    ''' intContactID has no ByVal keyword, but Visual Basic passes it by value anyway, so it behaves
    ''' like the others.
    ''' </summary>
    Function GetContactNotifications(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactNotificationID As Integer, intContactID As Integer, ByVal intNotificationEventTypeID As Integer) As DataSet
    ''' <summary>
    ''' The SqlCommand is passed ByRef, so an implementation may assign a different command object
    ''' back into the caller's variable.
    ''' </summary>
    Function DeleteContactNotification(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactNotificationID As Integer, ByVal strUserName As String, ByRef objCmd As SqlCommand) As Boolean
    ''' <summary>
    ''' Like DeleteContactNotification, it puts the ByRef SqlCommand last, after strUserName.
    ''' </summary>
    Function SaveContactNotification(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactNotificationID As Integer, ByVal intContactID As Integer, ByVal intNotificationEventTypeID As Integer, ByVal strEmailAddress As String, ByVal strUserName As String, ByRef objCmd As SqlCommand) As Integer
    ''' <summary>
    ''' The target object is described by two values: a String strObjectType and an Integer
    ''' intObjectID. A sender address is supplied per call.
    ''' </summary>
    Function SendContactNotifications(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal intNotificationEventTypeID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer, ByVal strEmailFromAddress As String, ByVal strUserName As String) As Boolean
#End Region

End Interface
