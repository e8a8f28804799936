''' <summary>
''' User, role and policy contract. Members keyed by intSubscriberLoginID or intRoleID take no
''' company or subscriber ID.
''' </summary>
Public Interface IUsers
    ''' <summary>
    ''' GetUser, GetUserRoles and GetUserPolicies look a user up by user name, while GetUserByID,
    ''' GetUserRolesByID and GetUserPoliciesByID take intSubscriberLoginID. Each returns a DataSet,
    ''' so callers read tables and columns by name and the compiler checks none of them. Every
    ''' member takes RequestSettings first as an untyped IDictionary.
    ''' </summary>
    Function GetUser(ByVal RequestSettings As IDictionary, ByVal strUserName As String) As DataSet
    Function GetUserRoles(ByVal RequestSettings As IDictionary, ByVal strUserName As String) As DataSet
    Function GetUserPolicies(ByVal RequestSettings As IDictionary, ByVal strUserName As String) As DataSet
    Function GetUserByID(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' Every parameter is positional, and many neighbours share a type. Swapping two adjacent
    ''' Strings, such as strDATUserName and strDATPassword, still compiles. Adding a parameter to
    ''' any member here breaks every implementing class.
    ''' </summary>
    Function SaveUserPreferences(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intSubscriberLoginID As Integer, ByVal strDefaultCountry As String, ByVal strDefaultTFConnector As String, ByVal intDefaultLoadTypeID As Integer, ByVal intDefaultEquipmentTypeID As Integer, ByVal strDefaultSystemOfMeasurement As String, ByVal strInternetTruckstopAccountNumber As String, ByVal intDefaultBillToContactID As Integer, ByVal bUseWizardForNewLoads As Boolean, ByVal bSendWebOrderCreatedNotification As Boolean, ByVal bSendWebQuoteRequestNotification As Boolean, ByVal strGetLoadedUserName As String, ByVal strGetLoadedEmailAddress As String, ByVal strDATAccountNumber As String, ByVal strDATPassword As String, ByVal strDATUserName As String, ByVal strDATSubAccountNumber As String, ByVal strDATPhoneNumber As String, ByVal bUseDigitalSignature As Boolean) As Boolean
    ''' <summary>
    ''' Identical to the overload above, with str104UserName and str104Password appended at the end.
    ''' </summary>
    Function SaveUserPreferences(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intSubscriberLoginID As Integer, ByVal strDefaultCountry As String, ByVal strDefaultTFConnector As String, ByVal intDefaultLoadTypeID As Integer, ByVal intDefaultEquipmentTypeID As Integer, ByVal strDefaultSystemOfMeasurement As String, ByVal strInternetTruckstopAccountNumber As String, ByVal intDefaultBillToContactID As Integer, ByVal bUseWizardForNewLoads As Boolean, ByVal bSendWebOrderCreatedNotification As Boolean, ByVal bSendWebQuoteRequestNotification As Boolean, ByVal strGetLoadedUserName As String, ByVal strGetLoadedEmailAddress As String, ByVal strDATAccountNumber As String, ByVal strDATPassword As String, ByVal strDATUserName As String, ByVal strDATSubAccountNumber As String, ByVal strDATPhoneNumber As String, ByVal bUseDigitalSignature As Boolean, ByVal str104UserName As String, ByVal str104Password As String) As Boolean
    ''' <summary>
    ''' This overload and the next one both return users in a DataSet.
    ''' </summary>
    Function GetUsers(ByVal RequestSettings As IDictionary) As DataSet
    ''' <summary>
    ''' The overload above takes no scope and no active filter.
    ''' </summary>
    Function GetUsers(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal bActiveOnly As Boolean) As DataSet
    ''' <summary>
    ''' Keyed by login ID, so it needs no user name.
    ''' </summary>
    Function GetUserRolesByID(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    Function GetUserPoliciesByID(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' Returns the bill-as contacts stored for one login.
    ''' </summary>
    Function GetUserBillAsContacts(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' Returns the per-load-type preferences for one login.
    ''' </summary>
    Function GetUserLoadTypePreferences(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' Takes only the login ID, so it cannot target a single role. SaveUserRole adds one role per
    ''' call.
    ''' </summary>
    Function DeleteUserRoles(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As Boolean
    ''' <summary>
    ''' To replace a user's roles, call DeleteUserRoles first and then SaveUserRole once per role.
    ''' For example, three roles take four calls in all.
    ''' </summary>
    Function SaveUserRole(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intRoleID As Integer) As Boolean
    ''' <summary>
    ''' Pairs a load type with a contact for one login.
    ''' </summary>
    Function SaveUserBillAsContact(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intLoadTypeID As Integer, ByVal intContactID As Integer) As Boolean
    ''' <summary>
    ''' This also carries intBillAsContactID, so both this method and SaveUserBillAsContact accept a
    ''' load type together with a contact ID. It also takes two GL code IDs, one for charge invoices
    ''' and one for cost invoices.
    ''' </summary>
    Function SaveUserLoadTypePreference(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intLoadTypeID As Integer, ByVal intBillAsContactID As Integer, ByVal intDefaultChargeInvoiceGLCodeID As Integer, ByVal intDefaultCostInvoiceGLCodeID As Integer) As Boolean
    ''' <summary>
    ''' GetRoles and GetPolicies take no key and return the lists that role and policy IDs come
    ''' from.
    ''' </summary>
    Function GetRoles(ByVal RequestSettings As IDictionary) As DataSet
    Function GetPolicies(ByVal RequestSettings As IDictionary) As DataSet
    ''' <summary>
    ''' Replacing a role's policies follows the same pattern as roles: call DeleteRolePolicies, then
    ''' SaveRolePolicy once per policy.
    ''' </summary>
    Function GetRolePolicies(ByVal RequestSettings As IDictionary, ByVal intRoleID As Integer) As DataSet
    ''' <summary>
    ''' Takes only the role ID, so it cannot target one policy. SaveRolePolicy returns an Integer,
    ''' unlike the Boolean from SaveUserRole.
    ''' </summary>
    Function DeleteRolePolicies(ByVal RequestSettings As IDictionary, ByVal intRoleID As Integer) As Boolean
    ''' <summary>
    ''' The five Booleans run in the order create, delete, edit, view, allow. A view-only grant
    ''' therefore passes False, False, False, True, followed by bAllow.
    ''' </summary>
    Function SaveRolePolicy(ByVal RequestSettings As IDictionary, ByVal intRoleID As Integer, ByVal intPolicyID As Integer, ByVal bCanCreate As Boolean, ByVal bCanDelete As Boolean, ByVal bCanEdit As Boolean, ByVal bCanView As Boolean, ByVal bAllow As Boolean) As Integer
    Function GetUserCharges(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' SaveUserCharge and DeleteUserCharge take the same login and charge pair. Unlike roles, one
    ''' charge can be removed without clearing the rest.
    ''' </summary>
    Function SaveUserCharge(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intChargeID As Integer) As Boolean
    Function DeleteUserCharge(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intChargeID As Integer) As Boolean
    ''' <summary>
    ''' Returns the images for one login. The SaveUserImage call below targets one image through
    ''' intUserImageID.
    ''' </summary>
    Function GetUserImages(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer) As DataSet
    ''' <summary>
    ''' strGraphicType is passed with the bytes, since a Byte array carries no format of its own.
    ''' </summary>
    Function SaveUserImage(ByVal RequestSettings As IDictionary, ByVal intSubscriberLoginID As Integer, ByVal intUserImageID As Integer, ByVal strGraphicType As String, ByVal bytUserImage() As Byte) As Boolean
End Interface
