' Declares shared utility operations. These cover email logging, write locks, events attached to
' typed objects, address formatting, company, subscriber and login administration, system
' messages, email sending, mileage and maps, carrier tracking, update-file download, exception
' logging, images and files, FTP upload, terminal and transit-time lookups, and running a SQL
' command. Every member takes RequestSettings first, and most then take intCompanyID and
' intSubscriberID. Exceptions include the lock members, the address formatters, GetCompanies,
' GetSubscriberLogins, the per-login message members, SaveSubscriberLoginPassword and
' LogException. Events and images both identify their object by a String type plus an Integer ID.
Imports System.Data.SqlClient
Public Interface ISystemUtilities
    ''' <summary>
    ''' Attachments arrive as one string here, not as the file-name and byte arrays that SendEmail
    ''' takes. The member also takes an intLoadID and returns an Integer.
    ''' </summary>
    Function LogUserEmail(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String, ByVal intLoadID As Integer, ByVal strEmailFrom As String, ByVal strEmailTo As String, ByVal strSubject As String, ByVal strBody As String, ByVal strAttachments As String) As Integer

    ''' <summary>
    ''' A lock is requested by a lock-type string plus an Integer key, and the result is a Long.
    ''' ReleaseWriteLock takes only a Long lock ID, while RenewWriteLock takes the type, the key and
    ''' the Long ID together. A caller that wants to renew must therefore keep all three values from
    ''' the original request.
    ''' </summary>
    Function GetWriteLock(ByVal RequestSettings As IDictionary, ByVal strLockType As String, ByVal intLockKeyValue As Integer, ByVal bIsReadOnly As Boolean, ByVal strUserName As String) As Long
    ''' <summary>
    ''' Besides the lock ID, its only input is bSetBackToIsReadOnly; no company, subscriber or user
    ''' name is passed.
    ''' </summary>
    Function ReleaseWriteLock(ByVal RequestSettings As IDictionary, ByVal lngWriteLockID As Long, ByVal bSetBackToIsReadOnly As Boolean) As Boolean
    Function RenewWriteLock(ByVal RequestSettings As IDictionary, ByVal strLockType As String, ByVal intLockKeyValue As Integer, ByVal lngWriteLockID As Long) As Boolean

    Function GetEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEventID As Integer) As DataSet
    ''' <summary>
    ''' Three overloads share this name. This one filters by object type and ID, and the next two
    ''' each add one more argument: a String event-type description or an Integer event-type ID.
    ''' Those two have the same count, so Visual Basic chooses by the type of the last argument, and
    ''' passing a String variable that holds a number selects the description overload.
    ''' </summary>
    Function GetEvents(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer) As DataSet
    Function GetEvents(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer, ByVal strEventTypeDescription As String) As DataSet
    Function GetEvents(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer, ByVal intEventTypeID As Integer) As DataSet
    Function DeleteEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEventID As Integer, ByVal strUserName As String) As Boolean
    Function GetEventTotals(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer) As DataSet
    ''' <summary>
    ''' Takes intObjectID before strObjectType, the reverse of GetEvents, GetEventTotals and
    ''' GetImages. Callers copying argument order from those calls must swap the two.
    ''' </summary>
    Function AddNoteEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intObjectID As Integer, ByVal strObjectType As String, ByVal strEventDescription As String, ByVal intMessageID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Has exactly the same parameter list as AddNoteEvent, with intObjectID first. A call written
    ''' for one therefore compiles unchanged against the other.
    ''' </summary>
    Function AddTrackingEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intObjectID As Integer, ByVal strObjectType As String, ByVal strEventDescription As String, ByVal intMessageID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Takes no company or subscriber, only the address parts and bShowCountry, and returns the
    ''' formatted text as a String.
    ''' </summary>
    Function GetFormattedAddress(ByVal RequestSettings As IDictionary, ByVal strName As String, ByVal strAttention As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal bShowCountry As Boolean) As String
    ''' <summary>
    ''' Takes the same leading arguments in the same order as GetFormattedAddress, plus a contact
    ''' person's name, phone and fax at the end.
    ''' </summary>
    Function GetFormattedAddressWithContactPerson(ByVal RequestSettings As IDictionary, ByVal strName As String, ByVal strAttention As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal bShowCountry As Boolean, ByVal strContactPersonName As String, ByVal strContactPersonPhone As String, ByVal strContactPersonFax As String) As String

    Function GetCompanies(ByVal RequestSettings As IDictionary) As DataSet
    ''' <summary>
    ''' The parameterless overload and the next one, which takes intCompanyID, are distinguished
    ''' only by argument count.
    ''' </summary>
    Function GetCompanySubscribers(ByVal RequestSettings As IDictionary) As DataSet
    Function GetCompanySubscribers(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer) As DataSet
    Function GetCompanySubscriber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function GetSubscriberLogins(ByVal RequestSettings As IDictionary) As DataSet
    Function GetSubscriberSystemMessages(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet 'sc-581
    ''' <summary>
    ''' Keyed by a subscriber login rather than by company and subscriber.
    ''' SaveUnreadUserSystemMessages takes that same login ID alone and returns an Integer.
    ''' </summary>
    Function GetUserSystemMessages(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal blnShowUnreadOnly As Boolean) As DataSet
    ''' <summary>
    ''' Takes both strAuthor and strUserName as separate strings, plus the subject and message text.
    ''' </summary>
    Function AddSystemMessage(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSubject As String, ByVal strMessage As String, ByVal strAuthor As String, ByVal strUserName As String) As Boolean
    Function SaveUnreadUserSystemMessages(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As Integer


    ''' <summary>
    ''' strPRONumberZeroPaddedLength is declared Integer despite its prefix, so a length such as 6
    ''' is passed as a number. It is followed by three adjacent Boolean flags whose order must be
    ''' kept. Returns an Integer, while SaveCompany returns a Boolean.
    ''' </summary>
    Function SaveSubscriber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String, ByVal strPRONumberType As String, ByVal strPRONumberPrefix As String, ByVal strPRONumberZeroPaddedLength As Integer, ByVal bAllowMessaging As Boolean, ByVal bAllowAudit As Boolean, ByVal bAllowClaims As Boolean) As Integer
    Function SaveSubscriberApplicationSettings(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strApplicationConnectionName As String, ByVal strMasterWebPassword As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Takes intCompanyID but no subscriber ID.
    ''' </summary>
    Function SaveCompany(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String) As Boolean
    ''' <summary>
    ''' intSubscriberLoginID comes before intCompanyID and intSubscriberID here, unlike the
    ''' company-first order elsewhere in this interface. All three are Integer, so a misordered call
    ''' compiles and passes the wrong IDs.
    ''' </summary>
    Function SaveSubscriberLogin(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserName As String, ByVal strPassword As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal bForceChangePassword As Boolean, ByVal bIsActive As Boolean) As Boolean
    ''' <summary>
    ''' Takes only the login ID and the new password; no company, subscriber or user name is passed.
    ''' </summary>
    Function SaveSubscriberLoginPassword(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal strPassword As String) As Boolean

    ''' <summary>
    ''' Attachments are a jagged array with one Byte() per element, passed alongside a String array
    ''' of file names. The signature itself does not tie the lengths of the two arrays together.
    ''' Both arrays are reference types, so the implementation sees the caller's arrays even though
    ''' they are passed ByVal.
    ''' </summary>
    Function SendEmail(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strEmailTo As String, ByVal strEmailCC As String, ByVal strEmailBCC As String, ByVal strEmailFrom As String, ByVal strEmailSubject As String, ByVal strEmailBody As String, ByVal strarrayFileNames() As String, ByVal bytearrayAttach()() As Byte, ByVal bIsHTML As Boolean, ByVal intNotificationEventTypeID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' All stops arrive in one String array of zip codes in a single call, along with a mileage
    ''' type string and a bReduceTolls flag.
    ''' </summary>
    Function CalculateMileage(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strZipCodes() As String, ByVal strMileageType As String, ByVal bReduceTolls As Boolean, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Points and their names arrive as two separate String arrays together with an icon name and a
    ''' pixel height and width.
    ''' </summary>
    Function GenerateMapWithPoints(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strPoints() As String, ByVal strPointNames() As String, ByVal strIconName As String, ByVal intMapSizeHeight As Integer, ByVal intMapSizeWidth As Integer, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Adds a Decimal centre latitude and longitude, a distance across, pan and zoom operation
    ''' strings, and four Integer coordinates (x1, x2, y1, y2) before strUserName. Visual Basic
    ''' selects this overload by argument count.
    ''' </summary>
    Function GenerateMapWithPoints(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strPoints() As String, ByVal strPointNames() As String, ByVal strIconName As String, ByVal intMapSizeHeight As Integer, ByVal intMapSizeWidth As Integer, ByVal decCenterLat As Decimal, ByVal decCenterLon As Decimal, ByVal decDistAcross As Decimal, ByVal strPanDirection As String, ByVal strZoomOperation As String, ByVal x1 As Integer, ByVal x2 As Integer, ByVal y1 As Integer, ByVal y2 As Integer, ByVal strUserName As String) As DataSet


    ''' <summary>
    ''' Four tracking lookups share this shape, searching by PRO, PO, BOL or order number. Only the
    ''' order-number variant omits strSCACCode. Each takes the tracking user and password as plain
    ''' strings ahead of strUserName.
    ''' </summary>
    Function TFTrack_GetTrackingDataSetByPRO(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strPRONumber As String, ByVal strTrackUser As String, ByVal strTrackPassword As String, ByVal strUserName As String) As DataSet
    Function TFTrack_GetTrackingDataSetByPO(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strPONumber As String, ByVal strTrackUser As String, ByVal strTrackPassword As String, ByVal strUserName As String) As DataSet
    Function TFTrack_GetTrackingDataSetByBOL(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strBOLNumber As String, ByVal strTrackUser As String, ByVal strTrackPassword As String, ByVal strUserName As String) As DataSet
    Function TFTrack_GetTrackingDataSetByTFCOrderNumber(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strOrderNumber As String, ByVal strTrackUser As String, ByVal strTrackPassword As String, ByVal strUserName As String) As DataSet

    ''' <summary>
    ''' Takes both a server-side updates path and an update URL, and returns the file list as a
    ''' DataSet.
    ''' </summary>
    Function TFUpdate_GetFileList(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUpdatesPath As String, ByVal strUpdateURL As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Returns the raw bytes of the file at strServerFilePath as one Byte array.
    ''' </summary>
    Function TFUpdate_GetFileBytes(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strServerFilePath As String) As Byte()

    ''' <summary>
    ''' Takes the exception's message, source and stack trace as separate strings rather than an
    ''' Exception object, and a Long session ID. It has no company or subscriber argument and
    ''' returns an Integer.
    ''' </summary>
    Function LogException(ByVal RequestSettings As IDictionary, ByVal lngSessionID As Long, ByVal strMessage As String, ByVal strSource As String, ByVal strStackTrace As String, ByVal strUserName As String) As Integer

    Function GetImage(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intImageID As Integer, ByVal strUserName As String) As DataSet
    Function GetImages(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer) As DataSet
    ''' <summary>
    ''' Takes image type, resource type and source type IDs, a resource location, and the image
    ''' bytes in one call. It attaches the image by the same object type and ID pair that GetImages
    ''' filters on, and returns an Integer.
    ''' </summary>
    Function SaveImage(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intImageID As Integer, ByVal intImageTypeID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer, ByVal intImageResourceTypeID As Integer, ByVal strImageResourceLocation As String, ByVal strImageDescription As String, ByVal intImageSourceTypeID As Integer, ByVal bytImage() As Byte, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Fetches by URL and returns the content as a Byte array rather than a DataSet.
    ''' </summary>
    Function GetFile(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strURL As String, ByVal strUserName As String) As Byte()
    Function DeleteImage(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intImageID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Scoped to one object by type and ID plus an image source type, and reports only a Boolean.
    ''' </summary>
    Function CheckWebForNewImages(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strObjectType As String, ByVal intObjectID As Integer, ByVal intImageSourceTypeID As Integer, ByVal strUserName As String) As Boolean

    Function SavePayloadResource(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intPayloadResourceID As Integer, ByVal strPayloadResource As String, ByVal strUserName As String) As Integer
    Function SendUserEventNotification(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strUserEventType As String, ByVal intUserEventObjectID As Integer, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' The FTP address, user name and password arrive as plain strings, and the file arrives as a
    ''' Byte array with its name.
    ''' </summary>
    Function SendFtpFile(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strFTPAddress As String, ByVal strFTPUserName As String, ByVal strFTPPassword As String, ByVal strFileName As String, ByVal bytFile() As Byte, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Carrier credentials, namely user name, password and API key, arrive as separate strings next
    ''' to the SCAC code and location fields.
    ''' </summary>
    Function GetTerminalInfo(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal strCity As String, ByVal strState As String, ByVal strZipCode As String, ByVal strCountry As String, ByVal strCarrierUserName As String, ByVal strCarrierPassword As String, ByVal strCarrierAPIKey As String, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' The pickup date is an Integer, while origin and destination are each a zip and country
    ''' string pair.
    ''' </summary>
    Function GetServiceGuideTransitTime(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSCACCode As String, ByVal intPickupDate As Integer, ByVal strOriginZip As String, ByVal strOriginCountry As String, ByVal strDestinationZip As String, ByVal strDestinationCountry As String, ByVal strUserName As String) As DataSet

    ''' <summary>
    ''' Takes the command text as one string and returns a DataSet. Its subscriber parameter is
    ''' named intSubcriberID, and a call using named arguments must use that exact spelling.
    ''' </summary>
    Function RunSQLCommand(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubcriberID As Integer, ByVal strCommand As String, ByVal strUserName As String) As DataSet
End Interface
