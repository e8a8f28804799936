' Wraps one client-side user-info object and exposes its sign-on, personal, company,
' application-setting and preference values through properties that read and write straight
' through to it. Two of these properties substitute a default when the stored value is empty. The
' rest of the class turns the user's role and named policies into user-interface permissions.
' UpdateUserMenus and SetupUserToolbar configure the main MDI window's menu functions and toolbar
' categories, InitializeUserForm seeds a form's permission flags by form name, and UpdateUserUI
' narrows a form's controls and the shared File toolbar functions. Most form updates AND a
' control's current state with a policy right, so they can only remove access; the few direct
' assignments are the only places a call can grant access. Option Compare Text makes every string
' comparison here case-insensitive, including the Select Case on form names and the invoice-type
' checks.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin

''' <summary>
''' The class holds no state of its own beyond mobjUserInfo. Every property and every policy lookup
''' reads that object at the moment of the call, so changes to it are seen by the next
''' UpdateUserMenus, InitializeUserForm or UpdateUserUI call without any refresh step. Option Strict
''' Off is what lets the form methods below downcast frmTFBase to concrete form types implicitly and
''' late-bind PolicyName.
''' </summary>
Public Class clsUser
    ''' <summary>
    ''' Created when the clsUser is constructed, so every pass-through property works immediately.
    ''' Because the field is Public, outside code can replace it, and every property then reads from
    ''' the replacement; if it is set to Nothing, every member here throws a NullReferenceException.
    ''' </summary>
    Public mobjUserInfo As New BridaLin.ClientObjects.clsUserInfo

    ''' <summary>
    ''' Gets the client user information.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property UserInfo As BridaLin.ClientObjects.clsUserInfo
        Get
            ' Gives callers direct access to the wrapped object, including members that this class
            ' does not re-expose, such as IsInRole and GetPolicy. UpdateUserUI uses this path
            ' through basMain.pobjUser to test the Administrator role.
            Return Me.mobjUserInfo
        End Get
    End Property

    ''' <summary>
    ''' Gets the load type user preferences.
    ''' </summary>
    ''' <value></value>
    ''' <returns>The load type user preferences</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LoadTypePreferences() As System.Collections.IDictionary
        Get
            ' Returned straight from the wrapped object with no wrapping or defaulting, so an
            ' empty or Nothing dictionary there reaches the caller unchanged.
            Return Me.mobjUserInfo.LoadTypePreferences
        End Get
    End Property

    ''' <summary>
    ''' Gets the user roles collection.
    ''' </summary>
    ''' <value></value>
    ''' <returns>The user roles collection</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Roles() As System.Collections.IDictionary
        Get
            ' The role dictionary itself. The permission code in this class does not index it; it
            ' tests membership through mobjUserInfo.IsInRole("Administrator") instead.
            Return Me.mobjUserInfo.Roles
        End Get
    End Property

    ''' <summary>
    ''' Gets the user policies collection.
    ''' </summary>
    ''' <value></value>
    ''' <returns>The list of user policies</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Policies() As System.Collections.IDictionary
        Get
            ' Exposes the raw policy dictionary. The menu and form methods here never read it
            ' directly; they always go through mobjUserInfo.GetPolicy with a policy name, so a
            ' caller who edits this dictionary affects what those lookups see only as far as
            ' GetPolicy reads from it.
            Return Me.mobjUserInfo.Policies
        End Get
    End Property

    ''' <summary>
    ''' Gets/sets the user's original subscriber login ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SubscriberLoginID() As Integer
        Get
            ' SubscriberLoginID, SubscriberID and SearchContextSubscriberID are three separate
            ' values on the wrapped object. Setting one here does not change the others.
            Return Me.mobjUserInfo.SubscriberLoginID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.SubscriberLoginID = Value
        End Set
    End Property

    ''' <summary>
    ''' Determine if the user is the system developer
    ''' </summary>
    ''' <param name="strUserName">The user name.</param>
    ''' <param name="strPassword">The password.</param>
    ''' <remarks></remarks>
    Public Sub SetIsDeveloperBit(ByVal strUserName As String, ByVal strPassword As String)
        ' Passes the credentials straight to the wrapped object and returns nothing. IsDeveloper
        ' is read-only in this class, so this is the only route it offers toward that flag, and
        ' UpdateUserMenus reads IsDeveloper to decide whether the Zips/Post Codes menu is visible.
        Me.mobjUserInfo.SetIsDeveloperBit(strUserName, strPassword)
    End Sub

    ''' <summary>
    ''' Gets/sets the user's sign on username.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UserName() As String
        Get
            ' Plain pass-through: the value is neither trimmed nor validated here.
            Return Me.mobjUserInfo.UserName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.UserName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's sign on password.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            Return Me.mobjUserInfo.Password
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.Password = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '// Personal Information
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Gets/sets the user's first name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FirstName() As String
        Get
            Return Me.mobjUserInfo.FirstName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.FirstName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's middle name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MiddleName() As String
        Get
            Return Me.mobjUserInfo.MiddleName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.MiddleName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's last name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LastName() As String
        Get
            Return Me.mobjUserInfo.LastName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.LastName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's phone number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PhoneNumber() As String
        Get
            Return Me.mobjUserInfo.PhoneNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.PhoneNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's fax number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FaxNumber() As String
        Get
            Return Me.mobjUserInfo.FaxNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.FaxNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's email address.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EmailAddress() As String
        Get
            Return Me.mobjUserInfo.EmailAddress
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.EmailAddress = Value
        End Set
    End Property

    '///////////////////////////////////////////////////////////////////////
    '// Subscriber and company information (the company that owns the user)
    '///////////////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Gets/sets the user's company ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CompanyID() As Integer
        Get
            Return Me.mobjUserInfo.CompanyID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.CompanyID = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's company name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CompanyName() As String
        Get
            Return Me.mobjUserInfo.CompanyName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.CompanyName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's subscriber ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SubscriberID() As Integer
        Get
            Return Me.mobjUserInfo.SubscriberID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.SubscriberID = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the user's subscriber name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SubscriberName() As String
        Get
            Return Me.mobjUserInfo.SubscriberName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.SubscriberName = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '// Application General Settings
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Gets/sets the application's web update URL.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ApplicationAutoUpdateURL() As String
        Get
            Return Me.mobjUserInfo.ApplicationAutoUpdateURL
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.ApplicationAutoUpdateURL = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's local update path.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ApplicationAutoUpdatePath() As String
        Get
            Return Me.mobjUserInfo.ApplicationAutoUpdatePath
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.ApplicationAutoUpdatePath = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's business object login server location.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BOLoginServerLocation() As String
        Get
            Return Me.mobjUserInfo.BOLoginServerLocation
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.BOLoginServerLocation = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's backup business object login server location.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackupBOLoginServerLocation() As String
        Get
            Return Me.mobjUserInfo.BackupBOLoginServerLocation
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.BackupBOLoginServerLocation = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's business object server URL.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BOServerURL() As String
        Get
            Return Me.mobjUserInfo.BOServerURL
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.BOServerURL = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's backup business object server URL.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackupBOServerURL() As String
        Get
            Return Me.mobjUserInfo.BackupBOServerURL
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.BackupBOServerURL = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's executable file name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ApplicationEXE() As String
        Get
            Return Me.mobjUserInfo.ApplicationEXE
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.ApplicationEXE = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application version.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Version() As String
        Get
            Return Me.mobjUserInfo.Version
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.Version = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application version release notes.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReleaseNotes() As String
        Get
            Return Me.mobjUserInfo.ReleaseNotes
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.ReleaseNotes = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application force update flag.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ForceUpdate() As Boolean
        Get
            Return Me.mobjUserInfo.ForceUpdate
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.ForceUpdate = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's url to the ActiveReports report service.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ApplicationReportServiceURL() As String
        Get
            Return Me.mobjUserInfo.ApplicationReportServiceURL
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.ApplicationReportServiceURL = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '// Application General Preferences
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Returns the user's default country if set to use. If not set, returns 'US'.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultCountry() As String
        Get
            ' Under VB string equality, a Nothing value and an empty string both compare equal to
            ' "", so a user with no stored country reads as "US". The setter stores whatever it
            ' receives, so assigning "" or Nothing brings the "US" fallback back instead of
            ' exposing a blank country to callers.
            If mobjUserInfo.DefaultCountry = "" Then
                Return "US"
            Else
                Return mobjUserInfo.DefaultCountry
            End If
        End Get
        Set(ByVal Value As String)
            ' Written without the empty check, so the getter and setter are not symmetric. For
            ' example, after setting "" the stored value is "" but the property returns "US".
            mobjUserInfo.DefaultCountry = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the user's default system of measurement if set to use. If not set, returns 'English'.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultSystemOfMeasurement() As String
        Get
            ' Same fallback rule as DefaultCountry. A Nothing or empty stored value reads as
            ' "English", and any non-empty value, such as "Metric", is returned as stored.
            If mobjUserInfo.DefaultSystemOfMeasurement = "" Then
                Return "English"
            Else
                Return mobjUserInfo.DefaultSystemOfMeasurement
            End If
        End Get
        Set(ByVal Value As String)
            ' Stores the raw value, so callers that read mobjUserInfo directly see "" where this
            ' property reports "English".
            mobjUserInfo.DefaultSystemOfMeasurement = Value
        End Set
    End Property
#Region "Truckstop properties"
    ''' <summary>
    ''' Gets/sets the user's Truckstop account number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property InternetTruckstopAccountNumber() As String
        Get
            Return Me.mobjUserInfo.InternetTruckstopAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.InternetTruckstopAccountNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Determine username allowed to use get load
    ''' </summary>
    ''' <value></value>
    ''' <returns>user name allowed to use get load</returns>
    ''' <remarks></remarks>
    Public Property GetLoadedUserName() As String
        Get
            ' Pass-through with no checks. This class does not decide who may use the get-load
            ' feature; it only carries the stored name.
            Return Me.mobjUserInfo.GetLoadedUserName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.GetLoadedUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Determine email allowed to use get load
    ''' </summary>
    ''' <value></value>
    ''' <returns>email allowed to use get load</returns>
    ''' <remarks></remarks>
    Public Property GetLoadedEmailAddress() As String
        Get
            Return Me.mobjUserInfo.GetLoadedEmailAddress
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.GetLoadedEmailAddress = Value
        End Set
    End Property
#End Region

#Region "Dat Board properties"
    ''' <summary>
    ''' Gets/sets the user's DAT account number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DATAccountNumber() As String
        Get
            Return Me.mobjUserInfo.DATAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DATAccountNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the user's Dat password.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DATPassword() As String
        Get
            Return Me.mobjUserInfo.DATPassword
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DATPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the user's Dat account user name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DATUserName() As String
        Get
            Return Me.mobjUserInfo.DATUserName
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DATUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the user's Dat sub account.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DATSubAccountNumber() As String
        Get
            Return Me.mobjUserInfo.DATSubAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DATSubAccountNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the user's Dat phone number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DATPhoneNumber() As String
        Get
            Return Me.mobjUserInfo.DATPhoneNumber
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DATPhoneNumber = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Gets/sets the the application's default TNT/TFConnect URL.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultTFConnector() As String
        Get
            ' Pass-through of a stored connector address; nothing in this class reads it.
            Return Me.mobjUserInfo.DefaultTFConnector
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DefaultTFConnector = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's default load type ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultLoadTypeID() As Integer
        Get
            ' Both default type IDs are stored as given. Zero or negative values are not rejected
            ' or replaced here.
            Return Me.mobjUserInfo.DefaultLoadTypeID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.DefaultLoadTypeID = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's default equipment type ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultEquipmentTypeID() As Integer
        Get
            Return Me.mobjUserInfo.DefaultEquipmentTypeID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.DefaultEquipmentTypeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the application's default billing to contact ID.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultBillToContactID() As Integer
        Get
            ' DefaultBillToContactID and DefaultBillToContactCode are stored independently.
            ' Setting one does not update or check the other.
            Return Me.mobjUserInfo.DefaultBillToContactID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.DefaultBillToContactID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the application's default billing to contact code.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultBillToContactCode() As String
        Get
            Return Me.mobjUserInfo.DefaultBillToContactCode
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DefaultBillToContactCode = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '//  User Application Privileges
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Determines whether or not the user must change their password on next sign on.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ForceChangePassword() As Boolean
        Get
            ' Only carried here. No method in this class reads this flag or acts on it.
            Return Me.mobjUserInfo.ForceChangePassword
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.ForceChangePassword = Value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether or not the user is privileged to see the Messages functionality on the Tools menu.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowMessaging() As Boolean
        Get
            ' Read by UpdateUserMenus through basMain.pobjUser to enable Tools.Messages for
            ' non-administrators. Administrators get that menu item regardless of this flag.
            Return Me.mobjUserInfo.AllowMessaging
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.AllowMessaging = Value
        End Set
    End Property
    ''' <summary>
    ''' Determines if the user is privileged to see the audit options on the manage menu.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowAudit() As Boolean
        Get
            ' Used in two places. SetupUserToolbar adds the Audits category only when this is
            ' True, and UpdateUserMenus sets the visibility of the whole Manage.Audits menu from
            ' it, for administrators as well.
            Return Me.mobjUserInfo.AllowAudit
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.AllowAudit = Value
        End Set
    End Property
    ''' <summary>
    ''' Determines if the user is privileged to see the claims options on the manage menu.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowClaims() As Boolean
        Get
            ' Controls the Claims toolbar category in SetupUserToolbar and the Manage.Claims menu
            ' visibility in UpdateUserMenus, for every user including administrators.
            Return Me.mobjUserInfo.AllowClaims
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.AllowClaims = Value
        End Set
    End Property
    ''' <summary>
    ''' Determines if the user is privileged to see the orders options on the manage menu.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowOrders() As Boolean
        Get
            ' Controls the Orders toolbar category in SetupUserToolbar and the Manage.Orders menu
            ' visibility in UpdateUserMenus. It is separate from the Load Order policy, which only
            ' decides whether individual order menu items are enabled.
            Return Me.mobjUserInfo.AllowOrders
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.AllowOrders = Value
        End Set
    End Property
    ''' <summary>
    ''' Determines if the user is privileged to see the images options on the various forms.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowImages() As Boolean
        Get
            Return Me.mobjUserInfo.AllowImages
        End Get
        Set(ByVal Value As Boolean)
            Me.mobjUserInfo.AllowImages = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '// Subscriber Specific Information
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Determines the subscriber's PRO number type (numeric/alpha-numeric).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PRONumberType() As String
        Get
            ' Stored as free text; this class does not check it against any fixed set of values.
            Return Me.mobjUserInfo.PRONumberType
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.PRONumberType = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets/sets the application's default area code.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultAreaCode() As String
        Get
            Return Me.mobjUserInfo.DefaultAreaCode
        End Get
        Set(ByVal Value As String)
            Me.mobjUserInfo.DefaultAreaCode = Value
        End Set
    End Property

    '////////////////////////////////////////////////////////////
    '// System Development Specific Information
    '////////////////////////////////////////////////////////////

    ''' <summary>
    ''' Determines if the current user is the system developer.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsDeveloper() As Boolean
        Get
            ' Read-only here. Its only use in this class is the Directory.ZipsPostCodes visibility
            ' in UpdateUserMenus, which depends on it in both the administrator and
            ' non-administrator branches.
            Return Me.mobjUserInfo.IsDeveloper
        End Get
    End Property

    '------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Updates the user toolbar menus.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateUserMenus()
        ' Any exception inside goes to basErrorHandler.ShowErrorMsg. Groups already processed keep
        ' their new state, and groups after the failing line keep whatever state they had before,
        ' so a failure partway through leaves the menus partly updated.
        Try
            ' Computed once and reused by every menu group below. Administrators get True for each
            ' item without any policy lookup, with two exceptions: Manage.Orders.Import depends on
            ' the company ID, and Directory.ZipsPostCodes visibility depends on IsDeveloper.
            Dim bIsAdmin As Boolean = mobjUserInfo.IsInRole("Administrator")
            Dim objPolicy As BridaLin.ClientObjects.clsPolicy
            ' The With target is read once. If basMain.pfrmMDIMain is Nothing, the first call
            ' inside throws and control jumps straight to the Catch, skipping every later
            ' statement, including the visibility block below.
            With basMain.pfrmMDIMain
                'Manage.Orders
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Orders.New", True)
                    .SetApplicationFunction("Manage.Orders.Search", True)
                    .SetApplicationFunction("Manage.Orders.Unrouted", True)
                    ' Even for administrators this item is enabled only when the global user's
                    ' CompanyID equals 4, and non-administrators never get it. For example, an
                    ' administrator with CompanyID 7 sees New, Search and Unrouted enabled but
                    ' Import disabled.
                    .SetApplicationFunction("Manage.Orders.Import", (basMain.pobjUser.CompanyID = 4))
                Else
                    ' For non-administrators, the Load Order policy's CanCreate drives New, and
                    ' its CanView drives both Search and Unrouted. A user with view-only rights
                    ' can therefore search and list unrouted orders but cannot create them.
                    objPolicy = mobjUserInfo.GetPolicy("Load Order")
                    .SetApplicationFunction("Manage.Orders.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Orders.Search", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Orders.Unrouted", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Orders.Import", False)
                End If

                'Manage.Quotes
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Quotes.New", True)
                    .SetApplicationFunction("Manage.Quotes.Search", True)
                    .SetApplicationFunction("Manage.Quotes.Current", True)
                Else
                    ' Quotes use the Customer Order policy. CanCreate enables New, and CanView
                    ' enables both Search and Current.
                    objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                    .SetApplicationFunction("Manage.Quotes.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Quotes.Search", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Quotes.Current", objPolicy.CanView)
                End If

                'Manage.Loads
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Loads.New", True)
                    .SetApplicationFunction("Manage.Loads.NewClassic", True)
                    .SetApplicationFunction("Manage.Loads.NewWizard", True)
                    .SetApplicationFunction("Manage.Loads.Search", True)
                    .SetApplicationFunction("Manage.Loads.Consolidate", True)
                    .SetApplicationFunction("Manage.Loads.Recurring", True)
                    .SetApplicationFunction("Manage.Loads.LoadGroups.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Load")
                    ' CanView of the Load policy is saved before objPolicy is reassigned, because
                    ' the Consolidate item below needs it together with the Customer Order policy.
                    Dim bCanViewLoads As Boolean = objPolicy.CanView
                    .SetApplicationFunction("Manage.Loads.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Loads.NewClassic", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Loads.NewWizard", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Loads.Search", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Loads.LoadGroups.Search", objPolicy.CanView)
                    objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                    ' Consolidate requires view rights on both loads and customer orders. For
                    ' example, Load.CanView True with Customer Order.CanView False leaves
                    ' Consolidate disabled even though Loads.Search is enabled.
                    .SetApplicationFunction("Manage.Loads.Consolidate", bCanViewLoads And objPolicy.CanView)
                    objPolicy = mobjUserInfo.GetPolicy("Recurring Loads")
                    ' Recurring loads follow their own policy rather than the Load policy, so a
                    ' user can have recurring loads without ordinary load creation, or the
                    ' reverse.
                    .SetApplicationFunction("Manage.Loads.Recurring", objPolicy.CanView)
                End If


                'Manage.Track
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Track.Available", True)
                    .SetApplicationFunction("Manage.Track.Assigned", True)
                    .SetApplicationFunction("Manage.Track.Dispatched", True)
                    .SetApplicationFunction("Manage.Track.InTransit", True)
                    .SetApplicationFunction("Manage.Track.Delivered", True)
                Else
                    ' All five tracking views depend only on Load.CanView. There is no separate
                    ' tracking policy, so taking away load viewing also hides tracking.
                    objPolicy = mobjUserInfo.GetPolicy("Load")
                    .SetApplicationFunction("Manage.Track.Available", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Track.Assigned", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Track.Dispatched", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Track.InTransit", objPolicy.CanView)
                    .SetApplicationFunction("Manage.Track.Delivered", objPolicy.CanView)
                End If

                'Manage.Payables
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Payables.CloseOut", True)
                    .SetApplicationFunction("Manage.Payables.SearchInvoices", True)
                    .SetApplicationFunction("Manage.Payables.SearchInvoiceBatches", True)
                    .SetApplicationFunction("Manage.Payables.CreateChecks", True)
                    .SetApplicationFunction("Manage.Payables.PrintChecks", True)
                    .SetApplicationFunction("Manage.Payables.SearchPayments", True)
                    .SetApplicationFunction("Manage.Payables.EnterPayments", True)
                    .SetApplicationFunction("Manage.Payables.Exports.Create", True)
                    .SetApplicationFunction("Manage.Payables.Exports.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                    ' Close-out needs A/P Invoice CanCreate, while the two searches accept either
                    ' view or edit. For example, an edit-only user can search invoices and batches
                    ' but cannot close out.
                    .SetApplicationFunction("Manage.Payables.CloseOut", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Payables.SearchInvoices", objPolicy.CanView Or objPolicy.CanEdit)
                    .SetApplicationFunction("Manage.Payables.SearchInvoiceBatches", objPolicy.CanView Or objPolicy.CanEdit)

                    objPolicy = mobjUserInfo.GetPolicy("Print A/P Check")
                    ' Check printing is a single-flag policy, read through Allow rather than the
                    ' create/view/edit/delete rights.
                    .SetApplicationFunction("Manage.Payables.PrintChecks", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("A/P Transaction")
                    ' The A/P Transaction policy drives three items with different pairs of
                    ' rights. CreateChecks needs view or create, SearchPayments needs view or
                    ' edit, and EnterPayments needs create or edit. For example, a create-only
                    ' user can create checks and enter payments but cannot search payments.
                    .SetApplicationFunction("Manage.Payables.CreateChecks", objPolicy.CanView Or objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Payables.SearchPayments", objPolicy.CanView Or objPolicy.CanEdit)
                    .SetApplicationFunction("Manage.Payables.EnterPayments", objPolicy.CanCreate Or objPolicy.CanEdit)

                    ' The Invoice Export policy is shared with the Receivables exports below, so
                    ' granting export rights opens both the payables and receivables export menus
                    ' together.
                    objPolicy = mobjUserInfo.GetPolicy("Invoice Export")
                    .SetApplicationFunction("Manage.Payables.Exports.Create", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Payables.Exports.Search", objPolicy.CanView)
                End If

                'Manage.Receivables
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Receivables.CloseOut", True)
                    .SetApplicationFunction("Manage.Receivables.SearchInvoices", True)
                    .SetApplicationFunction("Manage.Receivables.SearchInvoiceBatches", True)
                    .SetApplicationFunction("Manage.Receivables.PrintInvoices", True)
                    .SetApplicationFunction("Manage.Receivables.SearchReceipts", True)
                    .SetApplicationFunction("Manage.Receivables.EnterReceipts", True)
                    .SetApplicationFunction("Manage.Receivables.Exports.Create", True)
                    .SetApplicationFunction("Manage.Receivables.Exports.Search", True)
                Else
                    ' Mirrors the payables rules for receivables: close-out needs A/R Invoice
                    ' CanCreate, and the invoice and batch searches need view or edit. Receivables
                    ' has no check-creation item.
                    objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                    .SetApplicationFunction("Manage.Receivables.CloseOut", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Receivables.SearchInvoices", objPolicy.CanView Or objPolicy.CanEdit)
                    .SetApplicationFunction("Manage.Receivables.SearchInvoiceBatches", objPolicy.CanView Or objPolicy.CanEdit)

                    objPolicy = mobjUserInfo.GetPolicy("Print A/R Invoice")
                    .SetApplicationFunction("Manage.Receivables.PrintInvoices", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("A/R Transaction")
                    ' Receipts follow the same pairing as payments: search needs view or edit, and
                    ' entry needs create or edit.
                    .SetApplicationFunction("Manage.Receivables.SearchReceipts", objPolicy.CanView Or objPolicy.CanEdit)
                    .SetApplicationFunction("Manage.Receivables.EnterReceipts", objPolicy.CanCreate Or objPolicy.CanEdit)

                    objPolicy = mobjUserInfo.GetPolicy("Invoice Export")
                    .SetApplicationFunction("Manage.Receivables.Exports.Create", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Receivables.Exports.Search", objPolicy.CanView)
                End If

                'Manage.Audits
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Audits.New", True)
                    .SetApplicationFunction("Manage.Audits.Search", True)
                    .SetApplicationFunction("Manage.Audits.AuditProfiles.New", True)
                    .SetApplicationFunction("Manage.Audits.AuditProfiles.Search", True)
                    .SetApplicationFunction("Manage.Audits.Batches.CreateBatches", True)
                    .SetApplicationFunction("Manage.Audits.Batches.SearchBatchGroups", True)
                Else
                    ' Audits use three separate policies, one for audits, one for audit profiles
                    ' and one for audit batches. In each, CanCreate enables creation and CanView
                    ' enables searching.
                    objPolicy = mobjUserInfo.GetPolicy("Audit")
                    .SetApplicationFunction("Manage.Audits.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Audits.Search", objPolicy.CanView)

                    objPolicy = mobjUserInfo.GetPolicy("Audit Profiles")
                    .SetApplicationFunction("Manage.Audits.AuditProfiles.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Audits.AuditProfiles.Search", objPolicy.CanView)

                    objPolicy = mobjUserInfo.GetPolicy("Audit Batches")
                    .SetApplicationFunction("Manage.Audits.Batches.CreateBatches", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Audits.Batches.SearchBatchGroups", objPolicy.CanView)
                End If

                'Manage.Claims
                If bIsAdmin Then
                    .SetApplicationFunction("Manage.Claims.New", True)
                    .SetApplicationFunction("Manage.Claims.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Claim")
                    .SetApplicationFunction("Manage.Claims.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Manage.Claims.Search", objPolicy.CanView)
                End If

                'Tools
                If bIsAdmin Then
                    .SetApplicationFunction("Tools.Messages", True)
                    .SetApplicationFunction("Tools.SystemMessages", True)
                    .SetApplicationFunction("Tools.OpenLoads", True)
                    .SetApplicationFunction("Tools.PostedLoads", True)
                    .SetApplicationFunction("Tools.RateSearch.SearchManualRates", True)
                    .SetApplicationFunction("Tools.RateSearch.CustomerRateHistory", True)
                    .SetApplicationFunction("Tools.RateSearch.CarrierRateHistory", True)
                    .SetApplicationFunction("Tools.SystemIntegration.ContactMapping", True)
                    .SetApplicationFunction("Tools.SystemIntegration.ImportData", True)
                    .SetApplicationFunction("Tools.SalesRepPayments.CreatePayments", True)
                    .SetApplicationFunction("Tools.SalesRepPayments.Search", True)
                Else
                    ' Messaging for non-administrators comes from the AllowMessaging flag on the
                    ' global user object, not from a policy. SystemMessages is enabled for
                    ' everyone here, but the block at the end of this method hides it.
                    .SetApplicationFunction("Tools.Messages", basMain.pobjUser.AllowMessaging)
                    .SetApplicationFunction("Tools.SystemMessages", True)

                    objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                    Dim bVal As Boolean = objPolicy.CanCreate

                    objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                    ' Open Loads needs create rights on both A/R and A/P invoices. For example,
                    ' A/R CanCreate True and A/P CanCreate False gives bVal False, so the item is
                    ' disabled.
                    bVal = bVal And objPolicy.CanCreate

                    .SetApplicationFunction("Tools.OpenLoads", bVal)

                    objPolicy = mobjUserInfo.GetPolicy("Posted Loads")
                    ' Posted loads and the three rate-search items are single-flag policies read
                    ' through Allow. Contact Mapping, in contrast, uses CanView.
                    .SetApplicationFunction("Tools.PostedLoads", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("Search Manual Rates")
                    .SetApplicationFunction("Tools.RateSearch.SearchManualRates", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("Carrier Rate History")
                    .SetApplicationFunction("Tools.RateSearch.CarrierRateHistory", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("Customer Rate History")
                    .SetApplicationFunction("Tools.RateSearch.CustomerRateHistory", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("Contact Mapping")
                    .SetApplicationFunction("Tools.SystemIntegration.ContactMapping", objPolicy.CanView)

                    objPolicy = mobjUserInfo.GetPolicy("Import Data")
                    .SetApplicationFunction("Tools.SystemIntegration.ImportData", objPolicy.Allow)

                    objPolicy = mobjUserInfo.GetPolicy("Sales Rep Payments")
                    ' Sales rep payments split into creation, from CanCreate, and search, from
                    ' CanView, of the same policy.
                    .SetApplicationFunction("Tools.SalesRepPayments.CreatePayments", objPolicy.CanCreate)
                    .SetApplicationFunction("Tools.SalesRepPayments.Search", objPolicy.CanView)

                End If

                'Directory.Contacts
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Contacts.Search", True)
                    .SetApplicationFunction("Directory.Contacts.New", True)
                    .SetApplicationFunction("Directory.Contacts.Groups", True)
                Else
                    ' Contact search and creation come from the Contact policy, while the Groups
                    ' item has its own Contact Groups policy and needs only view rights there.
                    objPolicy = mobjUserInfo.GetPolicy("Contact")
                    .SetApplicationFunction("Directory.Contacts.Search", objPolicy.CanView)
                    .SetApplicationFunction("Directory.Contacts.New", objPolicy.CanCreate)

                    objPolicy = mobjUserInfo.GetPolicy("Contact Groups")
                    .SetApplicationFunction("Directory.Contacts.Groups", objPolicy.CanView)
                End If

                'Directory.Airports
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Airports.New", True)
                    .SetApplicationFunction("Directory.Airports.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Airports")
                    .SetApplicationFunction("Directory.Airports.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.Airports.Search", objPolicy.CanView)
                End If

                'Directory.DistributionLists
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.DistributionLists.New", True)
                    .SetApplicationFunction("Directory.DistributionLists.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Distribution List")
                    .SetApplicationFunction("Directory.DistributionLists.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.DistributionLists.Search", objPolicy.CanView)
                End If

                'Directory.Employees
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Employees.New", True)
                    .SetApplicationFunction("Directory.Employees.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Employees")
                    .SetApplicationFunction("Directory.Employees.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.Employees.Search", objPolicy.CanView)
                End If

                'Directory.Equipment Types
                If bIsAdmin Then
                    ' The single-item directory entries, EquipmentTypes, GLCodes, BankAccounts and
                    ' Charges, each need only CanView on their own policy. Creating or editing
                    ' within those screens is decided later by the forms.
                    .SetApplicationFunction("Directory.EquipmentTypes", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Equipment Types")
                    .SetApplicationFunction("Directory.EquipmentTypes", objPolicy.CanView)
                End If

                'Directory.Fleet
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Fleet.New", True)
                    .SetApplicationFunction("Directory.Fleet.Search", True)
                Else
                    ' The Fleet menu is driven by the policy named "Equipment", which is different
                    ' from the "Equipment Types" policy used just above.
                    objPolicy = mobjUserInfo.GetPolicy("Equipment")
                    .SetApplicationFunction("Directory.Fleet.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.Fleet.Search", objPolicy.CanView)
                End If
                'Directory.GL Codes
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.GLCodes", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("GL Codes")
                    .SetApplicationFunction("Directory.GLCodes", objPolicy.CanView)
                End If
                'Directory.Bank Accounts
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.BankAccounts", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Bank Account")
                    .SetApplicationFunction("Directory.BankAccounts", objPolicy.CanView)
                End If

                'Directory.Charges
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Charges", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Charges")
                    .SetApplicationFunction("Directory.Charges", objPolicy.CanView)
                End If

                'Directory.Rate Profiles
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.Rates.RateProfiles.New", True)
                    .SetApplicationFunction("Directory.Rates.RateProfiles.Search", True)
                    .SetApplicationFunction("Directory.Rates.RateBases.New", True)
                    .SetApplicationFunction("Directory.Rates.RateBases.Search", True)
                Else
                    ' Rates use two policies. Rate Profile drives the RateProfiles items, and Rate
                    ' Bases drives the RateBases items.
                    objPolicy = mobjUserInfo.GetPolicy("Rate Profile")
                    .SetApplicationFunction("Directory.Rates.RateProfiles.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.Rates.RateProfiles.Search", objPolicy.CanView)

                    objPolicy = mobjUserInfo.GetPolicy("Rate Bases")
                    .SetApplicationFunction("Directory.Rates.RateBases.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.Rates.RateBases.Search", objPolicy.CanView)
                End If

                'Directory.Zips
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.ZipsPostCodes.New", True)
                    .SetApplicationFunction("Directory.ZipsPostCodes.Search", True)
                    ' The New and Search items are enabled for administrators, but the whole
                    ' Zips/Post Codes menu stays visible only for developers. A non-developer
                    ' administrator therefore has enabled items under a hidden menu.
                    .SetApplicationFunctionVisible("Directory.ZipsPostCodes", mobjUserInfo.IsDeveloper)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Zip/Post Codes")
                    .SetApplicationFunction("Directory.ZipsPostCodes.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.ZipsPostCodes.Search", objPolicy.CanView)
                    ' Same visibility rule as the administrator branch. Enabled state comes from
                    ' the Zip/Post Codes policy, and visibility comes only from IsDeveloper.
                    .SetApplicationFunctionVisible("Directory.ZipsPostCodes", mobjUserInfo.IsDeveloper)
                End If

                'Directory.Web Users
                If bIsAdmin Then
                    .SetApplicationFunction("Directory.WebUsers.New", True)
                    .SetApplicationFunction("Directory.WebUsers.Search", True)
                Else
                    objPolicy = mobjUserInfo.GetPolicy("Web Users")
                    .SetApplicationFunction("Directory.WebUsers.New", objPolicy.CanCreate)
                    .SetApplicationFunction("Directory.WebUsers.Search", objPolicy.CanView)
                End If
            End With

            ' These visibility settings apply to every user, administrators included, and are
            ' separate from the enabled states set above. A user whose AllowAudit is False has the
            ' Audits menu hidden even if the Audit policy grants every right.
            If basMain.pfrmMDIMain IsNot Nothing Then
                basMain.pfrmMDIMain.SetApplicationFunctionVisible("Manage.Audits", basMain.pobjUser.AllowAudit)
                basMain.pfrmMDIMain.SetApplicationFunctionVisible("Manage.Claims", basMain.pobjUser.AllowClaims)
                basMain.pfrmMDIMain.SetApplicationFunctionVisible("Manage.Orders", basMain.pobjUser.AllowOrders)
                ' Change Subscriber is shown only when the search-context subscriber ID is 0. For
                ' example, a user whose context is subscriber 12 does not see the item.
                basMain.pfrmMDIMain.SetApplicationFunctionVisible("File.ChangeSubscriber", basMain.pobjUser.SearchContextSubscriberID = 0)
            End If

            If basMain.pfrmMDIMain IsNot Nothing Then
                ' Runs after both branches enabled Tools.SystemMessages. This makes the item
                ' hidden for every user, while its enabled state stays True.
                basMain.pfrmMDIMain.SetApplicationFunctionVisible("Tools.SystemMessages", False)
            End If

        Catch ex As Exception
            ' Reports the exception through the shared error handler and does not rethrow it, so
            ' callers of UpdateUserMenus do not learn that it failed.
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds toolbar categories in a fixed order, and that order is the order they appear on screen.
    ''' Quotes, Loads, Track, Payables and Receivables are always added; Orders, Audits and Claims
    ''' depend on the user flags. For example, AllowOrders False, AllowAudit True and AllowClaims
    ''' False gives Quotes, Loads, Track, Payables, Receivables, Audits. The method never removes
    ''' categories and has no Try, so a Nothing main window or a failing Add reaches the caller.
    ''' </summary>
    Public Sub SetupUserToolbar()
        'The order the tabs are added determines the order they will appear on the toolbar.
        If mobjUserInfo.AllowOrders = True Then
            ' Reads the flag from this instance's mobjUserInfo, while UpdateUserMenus reads the
            ' same flags through basMain.pobjUser. The two agree only when this object is the
            ' global user.
            basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catOrders)
        End If
        basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catQuotes)
        basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catLoads)
        basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catTrack)
        basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catPayables)
        basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catReceivables)

        If mobjUserInfo.AllowAudit = True Then
            basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catAudits)
        End If
        If mobjUserInfo.AllowClaims = True Then
            basMain.pfrmMDIMain.barMain.Categories.Add(basMain.pfrmMDIMain.catClaims)
        End If

        ' Loads is added unconditionally above, so the selected category is always one that the
        ' bar holds after this method.
        basMain.pfrmMDIMain.barMain.SelectedCategory = basMain.pfrmMDIMain.catLoads

        ' Called last, after every Add and the selection, so the refresh sees the final set of
        ' categories.
        basMain.pfrmMDIMain.RefreshOutlookBarCollections()

    End Sub

    'Initialize forms with policy information.
    Public Sub InitializeUserForm(ByRef frm As frmTFBase)

        ' Sets each form's permission flags from named policies, choosing the form by its Name. A
        ' name that matches no Case leaves the form untouched. There is no Try here, so a lookup
        ' or cast failure reaches the caller, unlike UpdateUserMenus and UpdateUserUI.
        Dim objPolicy As BridaLin.ClientObjects.clsPolicy

        ' Matching is on the form's Name string, not its type, and is case-insensitive under
        ' Option Compare Text. A renamed form silently loses its initialization.
        Select Case frm.Name
            Case "frmAPTransaction"
                ' Option Strict Off permits this implicit downcast. A form whose Name matches this
                ' Case but whose type is different throws InvalidCastException at this line.
                Dim frmToInit As frmAPTransaction = frm

                objPolicy = mobjUserInfo.GetPolicy("A/P Transaction")
                ' Most flags here are assigned straight from the policy, overwriting whatever
                ' default the form set, so they can grant as well as deny. The Cases that AND with
                ' the form's current value, such as frmContact and frmLoad, can only deny.
                frmToInit.CanDeleteAPTransaction = objPolicy.CanDelete

                objPolicy = mobjUserInfo.GetPolicy("A/P Transaction Detail")
                ' Deleting the transaction and deleting its detail lines are governed by two
                ' different policies, so a user can be allowed one without the other.
                frmToInit.CanDeleteAPTransactionDetails = objPolicy.CanDelete

                objPolicy = mobjUserInfo.GetPolicy("Print A/P Check")
                frmToInit.CanPrintAPCheck = objPolicy.Allow
            Case "frmAPTransactionBatch"
                Dim frmToInit As frmAPTransactionBatch = frm

                objPolicy = mobjUserInfo.GetPolicy("A/P Transaction")
                ' Either view or edit rights let the user open transactions from the batch. For
                ' example, CanView False with CanEdit True still gives CanViewAPTransaction True.
                frmToInit.CanViewAPTransaction = objPolicy.CanView Or objPolicy.CanEdit
                frmToInit.CanDeleteAPTransaction = objPolicy.CanDelete


            Case "frmAPTransactionFollowUp"
                Dim frmToInit As frmAPTransactionFollowUp = frm

                objPolicy = mobjUserInfo.GetPolicy("A/P Transaction")
                frmToInit.CanViewAPTransaction = objPolicy.CanEdit Or objPolicy.CanView

            Case "frmAPTransactionPrintBatch"
                Dim frmToInit As frmAPTransactionPrintBatch = frm

                objPolicy = mobjUserInfo.GetPolicy("A/P Transaction")
                ' Deleting a print batch is tied to edit rights on A/P transactions, not to any
                ' delete right.
                frmToInit.CanDeleteAPTransactionPrintBatch = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Print A/P Check")
                frmToInit.CanPrintAPCheck = objPolicy.Allow


            Case "frmAPTransactionSearch"
                Dim frmToInit As frmAPTransactionSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                ' The Company Search single-flag policy enables the search-in-company option. The
                ' same two lines repeat for every search form handled here.
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmARTransaction"
                Dim frmToInit As frmARTransaction = frm

                objPolicy = mobjUserInfo.GetPolicy("A/R Transaction")
                frmToInit.CanDeleteARTransaction = objPolicy.CanDelete

                objPolicy = mobjUserInfo.GetPolicy("A/R Transaction Detail")
                frmToInit.CanDeleteARTransactionDetails = objPolicy.CanDelete

            Case "frmARTransactionSearch"
                Dim frmToInit As frmARTransactionSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmCharges"
                Dim frmToInit As frmCharges = frm

                objPolicy = mobjUserInfo.GetPolicy("Charges")
                ' View rights on Charges decide visibility, not enabled state, of both the list
                ' and its panel, so without them the charges disappear from the form entirely.
                frmToInit.tflvwCharges.Visible = objPolicy.CanView
                frmToInit.panCharges.Visible = objPolicy.CanView

            Case "frmClaimSearch"
                Dim frmToInit As frmClaimSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmConsolidation"
                Dim frmToInit As frmConsolidation = frm

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                ' For consolidation, customer orders and load orders each open with either view or
                ' edit rights. Load viewing and editing are kept as two separate flags from
                ' CanView and CanEdit.
                frmToInit.CanViewCustomerOrder = (objPolicy.CanEdit Or objPolicy.CanView)

                objPolicy = mobjUserInfo.GetPolicy("Load Order")
                frmToInit.CanViewLoadOrder = (objPolicy.CanEdit Or objPolicy.CanView)

                objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                frmToInit.CanCreateLoadFromCustomerOrder = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Import Customer Order")
                frmToInit.CanImportCustomerOrder = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = objPolicy.CanView
                frmToInit.CanEditLoad = objPolicy.CanEdit

            Case "frmContact"
                Dim frmToInit As frmContact = frm

                objPolicy = mobjUserInfo.GetPolicy("Routing Guides")
                ' ANDed with the form's existing value, so the policy can remove a delete right
                ' the form allows but cannot add one the form withheld. For example, form True and
                ' policy False gives False; form False and policy True stays False.
                frmToInit.CanDeleteRoutingGuide = frmToInit.CanDeleteRoutingGuide And objPolicy.CanDelete

                objPolicy = mobjUserInfo.GetPolicy("Charge GLCode Mapping")
                ' frmContact reads "Charge GLCode Mapping" while frmContactChargeGLCodes below
                ' reads "Contact Charge GLCode Mapping". These are two distinct policies even
                ' though both set a flag named CanEditGLCodeMapping.
                frmToInit.CanEditGLCodeMapping = objPolicy.Allow

            Case "frmContactChargeGLCodes"
                Dim frmToInit As frmContactChargeGLCodes = frm

                objPolicy = mobjUserInfo.GetPolicy("Contact Charge GLCode Mapping")
                frmToInit.CanEditGLCodeMapping = objPolicy.Allow

            Case "frmContactPersonSearch"
                Dim frmToInit As frmContactPersonSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmContactSearch"
                Dim frmToInit As frmContactSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Contact")
                ' Edit and create rights on contacts become two separate flags, so a user can add
                ' contacts they cannot later edit.
                frmToInit.CanEditContact = objPolicy.CanEdit
                frmToInit.CanAddContact = objPolicy.CanCreate

            Case "frmCreateInvoices"
                Dim frmToInit As frmCreateInvoices = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                ' Loads open from this form with either view or edit rights. A/R and A/P invoice
                ' creation are separate flags, each taken from its own policy's CanCreate.
                frmToInit.CanViewLoad = (objPolicy.CanView Or objPolicy.CanEdit)

                objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                frmToInit.CanCreateARInvoice = objPolicy.CanCreate

                objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                frmToInit.CanCreateAPInvoice = objPolicy.CanCreate

            Case "frmDispatchBoard"
                Dim frmToInit As frmDispatchBoard = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load")
                ' CanViewLoad accepts view or edit while CanEditLoad needs edit. For example, an
                ' edit-only user gets both True, and a view-only user gets only CanViewLoad.
                frmToInit.CanViewLoad = (objPolicy.CanEdit Or objPolicy.CanView)
                frmToInit.CanEditLoad = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                frmToInit.CanAssignCarrier = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load Order")
                frmToInit.CanViewLoadOrder = objPolicy.CanView
                frmToInit.CanEditLoadOrder = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                ' The quote flags come from the Customer Order policy, and creating a load from a
                ' quote comes from the single-flag Create Load From Customer Order policy.
                frmToInit.CanViewQuote = objPolicy.CanView
                frmToInit.CanEditQuote = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                frmToInit.CanCreateLoadFromQuote = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("A/R Transaction")
                frmToInit.CanCreateARTransaction = objPolicy.CanCreate

            Case "frmDriverLoadHistory"
                Dim frmToInit As frmDriverLoadHistory = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = (objPolicy.CanEdit Or objPolicy.CanView)

            Case "frmDriverSearch"
                Dim frmToInit As frmDriverSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmEquipmentSearch"
                Dim frmToInit As frmEquipmentSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmInvoiceFollowUp"
                Dim frmToInit As frmInvoiceFollowUp = frm

                objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                frmToInit.CanViewARInvoice = (objPolicy.CanEdit Or objPolicy.CanView)

            Case "frmInvoice"
                ' "Charge" matches case-insensitively. Any other InvoiceType, including "Cost", an
                ' empty string or a misspelling, takes the A/P branch.
                With CType(frm, frmInvoice)
                    If .InvoiceType = "Charge" Then
                        objPolicy = mobjUserInfo.GetPolicy("A/R Transaction Detail")
                        .CanDeleteARTransactionDetails = objPolicy.CanDelete

                        objPolicy = mobjUserInfo.GetPolicy("Print A/R Invoice")
                        .CanPrintARInvoice = objPolicy.Allow
                    Else
                        objPolicy = mobjUserInfo.GetPolicy("A/P Transaction Detail")
                        .CanDeleteAPTransactionDetails = objPolicy.CanDelete

                        objPolicy = mobjUserInfo.GetPolicy("Print A/P Invoice")
                        .CanPrintAPInvoice = objPolicy.Allow
                    End If

                End With
            Case "frmInvoiceBatch"
                Dim frmToInit As frmInvoiceBatch = frm
                ' The default here is the opposite of frmInvoice's. Only "Cost" selects the A/P
                ' policy, and anything else selects A/R. For example, an empty InvoiceType uses
                ' A/P in frmInvoice but A/R here.
                If frmToInit.InvoiceType = "Cost" Then
                    objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                Else
                    objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                End If
                ' One policy object, chosen above, drives both flags, so view-or-edit and delete
                ' rights always come from the same invoice side.
                frmToInit.CanViewInvoice = (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanDeleteInvoice = objPolicy.CanDelete

            Case "frmInvoiceExport"
                Dim frmToInit As frmInvoiceExport = frm

                objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                ' An export can contain both sides, so A/R and A/P viewing are decided
                ' independently, each from view or edit rights on its own invoice policy.
                frmToInit.CanViewARInvoice = (objPolicy.CanView Or objPolicy.CanEdit)

                objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                frmToInit.CanViewAPInvoice = (objPolicy.CanView Or objPolicy.CanEdit)

            Case "frmInvoiceExportBatch"
                Dim frmToInit As frmInvoiceExportBatch = frm

                objPolicy = mobjUserInfo.GetPolicy("Invoice Export")
                frmToInit.CanDeleteInvoiceExportBatch = objPolicy.CanDelete

            Case "frmInvoiceExportSearch"
                Dim frmToInit As frmInvoiceExportSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmInvoicePrintBatch"
                Dim frmToInit As frmInvoicePrintBatch = frm

                objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                ' Deleting an invoice print batch is tied to edit rights on A/R invoices, the same
                ' pattern that frmAPTransactionPrintBatch uses for A/P.
                frmToInit.CanDeleteInvoicePrintBatch = objPolicy.CanEdit

            Case "frmInvoiceSearch"
                Dim frmToInit As frmInvoiceSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                ' The checkbox stays enabled only if the form had already enabled it and the user
                ' can view or edit A/R invoices. The policy can only turn it off.
                frmToInit.chkReturnCharges.Enabled = (frmToInit.chkReturnCharges.Enabled = True And (objPolicy.CanView Or objPolicy.CanEdit))
                objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                ' Without parentheses this still parses as (Enabled = True) And (...), because
                ' comparison binds tighter than And, so it follows the same rule as the charges
                ' line above.
                frmToInit.chkReturnCosts.Enabled = frmToInit.chkReturnCosts.Enabled = True And (objPolicy.CanView Or objPolicy.CanEdit)

                'Check each of the charges/costs checkboxes that is enabled.
                If frmToInit.chkReturnCharges.Enabled = True Then
                    ' Only boxes that are still enabled get checked, so the first search returns
                    ' whatever the user may see. If neither is enabled, neither is checked.
                    frmToInit.chkReturnCharges.Checked = True
                End If
                If frmToInit.chkReturnCosts.Enabled = True Then
                    frmToInit.chkReturnCosts.Checked = True
                End If


                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmLoad"
                Dim frmToInit As frmLoad = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                ' Editing a load is assigned directly from the policy, while routing and importing
                ' orders are ANDed with the form's own flags, so the form can already have
                ' switched those off for the current load.
                frmToInit.CanEditLoad = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Allow route orders")
                frmToInit.AllowRouteOrders = frmToInit.AllowRouteOrders And objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Import Customer Order")
                frmToInit.CanImportCustomerOrder = frmToInit.CanImportCustomerOrder And objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                frmToInit.CanAssignCarrier = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load Stop")
                ' Load stop creation and editing are separate flags. A user with edit-only rights
                ' can change existing stops but cannot add new ones.
                frmToInit.CanCreateLoadStops = objPolicy.CanCreate
                frmToInit.CanEditLoadStops = objPolicy.CanEdit

            Case "frmLoadAssign"
                Dim frmToInit As frmLoadAssign = frm

                objPolicy = mobjUserInfo.GetPolicy("Assign Drivers")
                ' Assigning drivers and assigning equipment are two independent single-flag
                ' policies.
                frmToInit.CanAssignDrivers = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Assign Equipment")
                frmToInit.CanAssignEquipment = objPolicy.Allow

            Case "frmLoadGroup"
                Dim frmToInit As frmLoadGroup = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = objPolicy.CanView
                frmToInit.CanEditLoad = objPolicy.CanEdit
                frmToInit.CanDeleteLoad = objPolicy.CanDelete

                objPolicy = mobjUserInfo.GetPolicy("Audit")
                ' Besides the Load flags, this form gets audit create and view rights from the
                ' Audit policy.
                frmToInit.CanCreateAudit = objPolicy.CanCreate
                frmToInit.CanViewAudit = objPolicy.CanView

            Case "frmLoadInvoiceSearch"
                Dim frmToInit As frmLoadInvoiceSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Customer Invoice")
                ' Each unaudited option stays enabled only if the form already enabled it and the
                ' user can view or edit that invoice kind. Invoice creation rights are assigned
                ' directly.
                frmToInit.optUnauditedBrokerageAR.Enabled = frmToInit.optUnauditedBrokerageAR.Enabled And (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanCreateCustomerInvoice = objPolicy.CanCreate

                objPolicy = mobjUserInfo.GetPolicy("Carrier Invoice")
                frmToInit.optUnauditedNonBrokerageAP.Enabled = frmToInit.optUnauditedNonBrokerageAP.Enabled And (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanCreateCarrierInvoice = objPolicy.CanCreate

                'Check the unaudited brokerage ar when the form comes up for the first time
                If frmToInit.optUnauditedBrokerageAR.Enabled = True Then
                    frmToInit.optUnauditedBrokerageAR.Checked = True
                Else
                    frmToInit.optUnauditedNonBrokerageAP.Checked = True
                End If

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = objPolicy.CanView

            Case "frmLoadOrder"
                Dim frmToInit As frmLoadOrder = frm

                objPolicy = mobjUserInfo.GetPolicy("Allow route orders")
                ' ANDed with the form's current value, so routing stays possible only when both
                ' the form and the policy allow it.
                frmToInit.CanRouteOrder = frmToInit.CanRouteOrder And objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                ' Opening a customer order from a load order needs the form's own permission
                ' together with view or edit rights, while creating one is assigned directly from
                ' CanCreate.
                frmToInit.CanOpenCustomerOrder = frmToInit.CanOpenCustomerOrder And (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanCreateCustomerOrder = objPolicy.CanCreate

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanCreateLoad = objPolicy.CanCreate


            Case "frmLoadOrderSearch"
                Dim frmToInit As frmLoadOrderSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = objPolicy.CanView

                objPolicy = mobjUserInfo.GetPolicy("Load Order")
                frmToInit.CanEditLoadOrder = objPolicy.CanEdit

            Case "frmLoadPODs"
                Dim frmToInit As frmLoadPODs = frm

                objPolicy = mobjUserInfo.GetPolicy("Load Stop")
                ' The stop editor opens for users with either create or edit rights on load stops.
                ' Claim creation is separate.
                frmToInit.CanEditStop = (objPolicy.CanCreate Or objPolicy.CanEdit)

                objPolicy = mobjUserInfo.GetPolicy("Claim")
                frmToInit.CanCreateClaim = objPolicy.CanCreate

            Case "frmLoadSearch"
                Dim frmToInit As frmLoadSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmLoadTracking"
                Dim frmToInit As frmLoadTracking = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load")
                ' Tracking uses the same set of flags as frmDispatchBoard, so a rule changed there
                ' usually needs the matching change here.
                frmToInit.CanViewLoad = (objPolicy.CanEdit Or objPolicy.CanView)
                frmToInit.CanEditLoad = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                frmToInit.CanAssignCarrier = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Load Order")
                frmToInit.CanViewLoadOrder = objPolicy.CanView
                frmToInit.CanEditLoadOrder = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                frmToInit.CanViewQuote = objPolicy.CanView
                frmToInit.CanEditQuote = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                frmToInit.CanCreateLoadFromQuote = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("A/R Transaction")
                frmToInit.CanCreateARTransaction = objPolicy.CanCreate

            Case "frmPostings"
                Dim frmToInit As frmPostings = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                ' Postings only need view flags: loads from the Load policy and quotes from the
                ' Customer Order policy.
                frmToInit.CanViewLoad = objPolicy.CanView

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                frmToInit.CanViewQuote = objPolicy.CanView

            Case "frmQuote"
                Dim frmToInit As frmQuote = frm

                objPolicy = mobjUserInfo.GetPolicy("Allow routing bypass")
                ' The routing bypass stays available only when the form allows it and the
                ' single-flag policy allows it.
                frmToInit.CanBypassRouting = frmToInit.CanBypassRouting And objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                frmToInit.CanEditQuote = objPolicy.CanEdit

                objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                frmToInit.CanCreateLoadFromQuote = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Import Customer Order")
                ' Importing into a quote uses the same Import Customer Order policy that frmLoad
                ' and frmConsolidation use for importing orders.
                frmToInit.CanImportQuote = objPolicy.Allow

            Case "frmQuoteSearch"
                Dim frmToInit As frmQuoteSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

                objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                frmToInit.CanCreateLoadFromCustomerOrder = objPolicy.Allow

            Case "frmRateProfileSearch"
                Dim frmToInit As frmRateProfileSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmRateHistory"
                Dim frmToInit As frmRateHistory = frm

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanViewLoad = objPolicy.CanView

            Case "frmRoutingGuideRules"
                Dim frmToInit As frmRoutingGuideRules = frm

                objPolicy = mobjUserInfo.GetPolicy("Routing Guides")
                ' ANDed like the frmContact routing-guide flag, so this policy can only remove the
                ' rule-delete right.
                frmToInit.CanDeleteRule = frmToInit.CanDeleteRule And objPolicy.CanDelete

            Case "frmRptBase"
                Dim frmToInit As frmRptBase = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmSalesRepSearch"
                Dim frmToInit As frmSalesRepSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmShipmentRouter"
                Dim frmToInit As frmShipmentRouter = frm

                objPolicy = mobjUserInfo.GetPolicy("Customer Order")
                ' The shipment router opens customer orders, loads and load orders with view or
                ' edit rights, and gets separate create flags for customer orders and loads.
                frmToInit.CanOpenCustomerOrder = (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanCreateCustomerOrder = objPolicy.CanCreate

                objPolicy = mobjUserInfo.GetPolicy("Load")
                frmToInit.CanOpenLoad = (objPolicy.CanView Or objPolicy.CanEdit)
                frmToInit.CanCreateLoad = objPolicy.CanCreate

                objPolicy = mobjUserInfo.GetPolicy("Load Order")
                frmToInit.CanOpenLoadOrder = (objPolicy.CanView Or objPolicy.CanEdit)

                objPolicy = mobjUserInfo.GetPolicy("Carrier Invoice")
                ' Carrier invoices open with view or edit rights, and carrier assignment comes
                ' from the Assign Carrier single-flag policy.
                frmToInit.CanViewCarrierInvoice = (objPolicy.CanView Or objPolicy.CanEdit)

                objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                frmToInit.CanAssignCarrier = objPolicy.Allow

            Case "frmSystemIntegrationContactMapping"
                Dim frmToInit As frmSystemIntegrationContactMapping = frm

                objPolicy = mobjUserInfo.GetPolicy("Contact Mapping")
                ' Only edit rights are checked here. Reaching the mapping screen at all is decided
                ' by the Contact Mapping menu item's CanView.
                frmToInit.CanEditContactMapping = objPolicy.CanEdit

            Case "frmTrailerSearch"
                Dim frmToInit As frmTrailerSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow

            Case "frmWebUserSearch"
                Dim frmToInit As frmWebUserSearch = frm

                objPolicy = mobjUserInfo.GetPolicy("Company Search")
                frmToInit.optSearchInCompany.Enabled = objPolicy.Allow
        End Select

    End Sub

    'Update the given form
    Public Sub UpdateUserUI(ByRef frm As frmTFBase)
        ' Runs in two stages. It first narrows the shared File toolbar functions using the form's
        ' own policy, and then narrows controls on specific forms by name. Nearly every assignment
        ' ANDs with the control's current state, so calling this twice gives the same result, and
        ' access removed here comes back only if the form re-enables the control first. Forms not
        ' listed get only the toolbar stage.
        Dim objPolicy As BridaLin.ClientObjects.clsPolicy

        Try
            'Update the toolbar for this form. It will get the policy information from the Policy property.
            Dim strPolicyName As String
            Try
                ' PolicyName is read late-bound through CObj, which Option Strict Off permits. A
                ' form without that member throws, and the inner Catch turns that into an empty
                ' name so the toolbar stage is skipped.
                strPolicyName = CStr(CObj(frm).PolicyName)
            Catch ex As Exception
                strPolicyName = ""
            End Try


            ' An empty policy name skips the toolbar update completely, leaving the File functions
            ' as they were.
            If strPolicyName <> "" Then
                objPolicy = mobjUserInfo.GetPolicy(strPolicyName)
                ' AndAlso skips the parent check when the policy grants no rights. The toolbar
                ' changes only for forms hosted in the main MDI window, because UpdateToolbar acts
                ' on that window's functions.
                If objPolicy.HasRights AndAlso frm.MdiParent Is basMain.pfrmMDIMain Then
                    ' Passes the form's read-only and new-record state so UpdateToolbar can choose
                    ' between create and edit rights for Save.
                    UpdateToolbar(objPolicy, frm.IsReadOnly, frm.AddNew)
                End If
            End If

            '///////////////////////////////////////////////////
            'Specific Forms
            '///////////////////////////////////////////////////
            Select Case frm.Name
                Case "frmARTransactions"
                    Dim frmToUpdate As frmARTransactions = frm

                    objPolicy = mobjUserInfo.GetPolicy("A/R Transaction")
                    If frmToUpdate.Modified Then
                        ' While the record is modified, the add link depends on create rights for
                        ' a new record and edit rights otherwise. IIf evaluates both arguments and
                        ' returns Object, which the And converts to Boolean here. The delete link
                        ' is not touched in this branch.
                        frmToUpdate.lnkAddTransaction.Enabled = frmToUpdate.lnkAddTransaction.Enabled And IIf(frmToUpdate.AddNew, objPolicy.CanCreate, objPolicy.CanEdit)
                    Else
                        frmToUpdate.lnkAddTransaction.Enabled = frmToUpdate.lnkAddTransaction.Enabled And objPolicy.CanCreate
                        ' Delete is narrowed only when there are no unsaved changes. In the
                        ' modified branch its state comes from the form alone.
                        frmToUpdate.lnkDeleteTransaction.Enabled = frmToUpdate.lnkDeleteTransaction.Enabled And objPolicy.CanDelete
                    End If
                    frmToUpdate.lnkCreateMemo.Enabled = frmToUpdate.lnkCreateMemo.Enabled And objPolicy.CanCreate

                    objPolicy = mobjUserInfo.GetPolicy("A/R Transaction Detail")
                    ' Applying funds creates detail lines, so it is gated by CanCreate on the A/R
                    ' Transaction Detail policy rather than on the transaction policy.
                    frmToUpdate.lnkApplyFunds.Enabled = frmToUpdate.lnkApplyFunds.Enabled And objPolicy.CanCreate
                Case "frmAuditBatch"
                    Dim frmToUpdate As frmAuditBatch = frm

                    objPolicy = mobjUserInfo.GetPolicy("Audit Batches")
                    ' Adding an audit to a batch and removing one are both edits to the batch, so
                    ' both links need CanEdit.
                    frmToUpdate.lnkAddAudit.Enabled = frmToUpdate.lnkAddAudit.Enabled And objPolicy.CanEdit
                    frmToUpdate.lnkRemoveAudit.Enabled = frmToUpdate.lnkRemoveAudit.Enabled And objPolicy.CanEdit


                Case "frmAuditBatchGroup"
                    Dim frmToUpdate As frmAuditBatchGroup = frm

                    Dim bEnabled As Boolean
                    objPolicy = mobjUserInfo.GetPolicy("A/R Invoice")
                    ' Close-out creates invoices on both sides, so it needs create rights on A/R
                    ' and A/P invoices. For example, True and False gives a disabled link.
                    bEnabled = objPolicy.CanCreate

                    objPolicy = mobjUserInfo.GetPolicy("A/P Invoice")
                    bEnabled = (bEnabled And objPolicy.CanCreate)

                    frmToUpdate.lnkCloseout.Enabled = frmToUpdate.lnkCloseout.Enabled And bEnabled

                Case "frmContact"
                    Dim frmToUpdate As frmContact = frm

                    If frmToUpdate.ReturnForm IsNot Nothing Then
                        If frmToUpdate.AddNew = True Then
                            frmToUpdate.lnkSave.Enabled = frmToUpdate.lnkSave.Enabled And objPolicy.CanCreate

                        Else
                            frmToUpdate.lnkSave.Enabled = frmToUpdate.lnkSave.Enabled And objPolicy.CanEdit
                        End If
                    End If

                    ' New contacts get all six type checkboxes enabled unconditionally. This is
                    ' one of the few places in this method that can widen access.
                    If frmToUpdate.AddNew Then
                        frmToUpdate.chkIsAgent.Enabled = True
                        frmToUpdate.chkIsAirline.Enabled = True
                        frmToUpdate.chkIsBillTo.Enabled = True
                        frmToUpdate.chkIsConsignee.Enabled = True
                        frmToUpdate.chkIsShipper.Enabled = True
                        frmToUpdate.chkIsBillAs.Enabled = True
                    Else
                        ' For existing contacts, changing any type checkbox needs the Change
                        ' Contact Type flag, and each checkbox also keeps its own current state.
                        objPolicy = mobjUserInfo.GetPolicy("Change Contact Type")
                        frmToUpdate.chkIsAgent.Enabled = frmToUpdate.chkIsAgent.Enabled And objPolicy.Allow
                        frmToUpdate.chkIsAirline.Enabled = frmToUpdate.chkIsAirline.Enabled And objPolicy.Allow
                        frmToUpdate.chkIsBillTo.Enabled = frmToUpdate.chkIsBillTo.Enabled And objPolicy.Allow
                        frmToUpdate.chkIsConsignee.Enabled = frmToUpdate.chkIsConsignee.Enabled And objPolicy.Allow
                        frmToUpdate.chkIsShipper.Enabled = frmToUpdate.chkIsShipper.Enabled And objPolicy.Allow
                        frmToUpdate.chkIsBillAs.Enabled = frmToUpdate.chkIsBillAs.Enabled And objPolicy.Allow
                    End If

                    objPolicy = mobjUserInfo.GetPolicy("Edit Carrier Information")
                    ' The agent and bill-as tab pages are gated by two separate single-flag
                    ' policies, which disable the whole page rather than single fields.
                    frmToUpdate.pagAgent.Enabled = frmToUpdate.pagAgent.Enabled And objPolicy.Allow

                    objPolicy = mobjUserInfo.GetPolicy("Edit Invoicing Details")
                    frmToUpdate.pagBillAs.Enabled = frmToUpdate.pagBillAs.Enabled And objPolicy.Allow

                    objPolicy = mobjUserInfo.GetPolicy("Routing Guides")
                    frmToUpdate.lnkRoutingGuides.Enabled = frmToUpdate.lnkRoutingGuides.Enabled And objPolicy.CanView

                    ' Assigned directly, not ANDed, so these two links are shown for every
                    ' Administrator and hidden for everyone else on each call, whatever the form
                    ' set before.
                    frmToUpdate.lnkCreditCards.Visible = basMain.pobjUser.UserInfo.IsInRole("Administrator")
                    frmToUpdate.lnkContactAgents.Visible = basMain.pobjUser.UserInfo.IsInRole("Administrator")

                Case "frmContactGroupMembership"
                    Dim frmToUpdate As frmContactGroupMembership = frm

                    objPolicy = mobjUserInfo.GetPolicy("Change Contact Group Membership")
                    frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.Allow

                Case "frmContactRoutingGuides"
                    With CType(frm, frmContactRoutingGuides)
                        objPolicy = mobjUserInfo.GetPolicy("Routing Guides")
                        .lnkAddRoutingGuide.Enabled = .lnkAddRoutingGuide.Enabled And objPolicy.CanCreate
                        .lnkEditRoutingGuide.Enabled = .lnkEditRoutingGuide.Enabled And objPolicy.CanEdit
                        .lnkEditRoutingGuideDetails.Enabled = .lnkEditRoutingGuideDetails.Enabled And objPolicy.CanEdit
                    End With

                Case "frmContactSearch"
                    Dim frmToUpdate As frmContactSearch = frm

                    objPolicy = mobjUserInfo.GetPolicy("Contact")
                    frmToUpdate.lnkAddNewContact.Enabled = frmToUpdate.lnkAddNewContact.Enabled And objPolicy.CanCreate

                Case "frmQuote"
                    Dim frmToUpdate As frmQuote = frm

                    objPolicy = mobjUserInfo.GetPolicy("Customer Order Bid")
                    ' The bids link needs any one of the four rights on the bid policy. For
                    ' example, delete-only rights still enable it.
                    frmToUpdate.lnkBids.Enabled = frmToUpdate.lnkBids.Enabled And (objPolicy.CanView Or objPolicy.CanEdit Or objPolicy.CanDelete Or objPolicy.CanCreate)

                    objPolicy = mobjUserInfo.GetPolicy("Import Customer Order")
                    ' Adding to an existing load and creating a new load use different policies:
                    ' the import policy for the first and the create-load policy for the second.
                    frmToUpdate.lnkAddToExistingLoad.Enabled = frmToUpdate.lnkAddToExistingLoad.Enabled And (objPolicy.Allow)
                    objPolicy = mobjUserInfo.GetPolicy("Create Load From Customer Order")
                    frmToUpdate.lnkCreateNewLoad.Enabled = frmToUpdate.lnkCreateNewLoad.Enabled And (objPolicy.Allow)

                Case "frmGLCodes"
                    Dim frmToUpdate As frmGLCodes = frm
                    objPolicy = mobjUserInfo.GetPolicy("GL Codes")
                    ' This one narrows Visible rather than Enabled, so without create rights the
                    ' add link disappears instead of greying out.
                    frmToUpdate.lnkAddNew.Visible = frmToUpdate.lnkAddNew.Visible And objPolicy.CanCreate

                Case "frmLoad"
                    Dim frmToUpdate As frmLoad = frm
                    objPolicy = mobjUserInfo.GetPolicy("Load Bid")
                    frmToUpdate.lnkBids.Enabled = frmToUpdate.lnkBids.Enabled And (objPolicy.CanView Or objPolicy.CanEdit Or objPolicy.CanDelete Or objPolicy.CanCreate)

                    objPolicy = mobjUserInfo.GetPolicy("Assign Carrier")
                    ' The Assign Carrier flag gates all four agent-code controls, both the lookup
                    ' links and the text boxes.
                    frmToUpdate.lnkGetStopAgentCode.Enabled = frmToUpdate.lnkGetStopAgentCode.Enabled And objPolicy.Allow
                    frmToUpdate.txtStopAgentCode.Enabled = frmToUpdate.txtStopAgentCode.Enabled And objPolicy.Allow
                    frmToUpdate.lnkGetDefaultAgentCode.Enabled = frmToUpdate.lnkGetDefaultAgentCode.Enabled And objPolicy.Allow
                    frmToUpdate.txtDefaultAgentCode.Enabled = frmToUpdate.txtDefaultAgentCode.Enabled And objPolicy.Allow

                    objPolicy = mobjUserInfo.GetPolicy("Load Order")
                    ' Saved before objPolicy is reused for Load Stop, because the stop-order links
                    ' below need load-order create rights together with load-stop rights.
                    Dim bCanCreateLoadOrders As Boolean = objPolicy.CanCreate
                    frmToUpdate.lnkLoadOrdersAdd.Enabled = frmToUpdate.lnkLoadOrdersAdd.Enabled And objPolicy.CanCreate
                    If objPolicy.CanEdit = True Then
                        ' The label shows "Edit" with edit rights and "View" otherwise. For
                        ' example, view-only rights show "View" and the link stays enabled.
                        frmToUpdate.lnkLoadOrdersEdit.Text = "Edit"
                    Else
                        frmToUpdate.lnkLoadOrdersEdit.Text = "View"
                    End If
                    frmToUpdate.lnkLoadOrdersEdit.Enabled = frmToUpdate.lnkLoadOrdersEdit.Enabled And (objPolicy.CanView Or objPolicy.CanEdit)
                    frmToUpdate.lnkLoadOrdersDelete.Enabled = frmToUpdate.lnkLoadOrdersDelete.Enabled And objPolicy.CanDelete
                    ' The orders tab stays usable if the user has any right at all on load orders.
                    frmToUpdate.pagOrders.Enabled = frmToUpdate.pagOrders.Enabled And (objPolicy.CanView Or objPolicy.CanEdit Or objPolicy.CanCreate Or objPolicy.CanDelete)

                    objPolicy = mobjUserInfo.GetPolicy("Load Stop")
                    frmToUpdate.lnkLoadStopsAddPick.Enabled = frmToUpdate.lnkLoadStopsAddPick.Enabled And objPolicy.CanCreate
                    frmToUpdate.lnkLoadStopsAddDrop.Enabled = frmToUpdate.lnkLoadStopsAddDrop.Enabled And objPolicy.CanCreate
                    frmToUpdate.lnkLoadStopsDelete.Enabled = frmToUpdate.lnkLoadStopsDelete.Enabled And objPolicy.CanDelete

                    If objPolicy.CanEdit = True Then
                        frmToUpdate.lnkLoadStopsEdit.Text = "Edit"
                    Else
                        frmToUpdate.lnkLoadStopsEdit.Text = "View"
                    End If
                    frmToUpdate.lnkLoadStopsEdit.Enabled = frmToUpdate.lnkLoadStopsEdit.Enabled And (objPolicy.CanEdit Or objPolicy.CanView)

                    ' Assigned directly from Load Stop CanEdit, so drag-and-drop of orders can be
                    ' turned back on by a later call when rights change.
                    frmToUpdate.AllowOrderDragDrop = objPolicy.CanEdit

                    ' Narrowed once here and again below, so the link needs Load Stop CanCreate in
                    ' every case and, depending on the record state, more rights.
                    frmToUpdate.lnkLoadStopOrdersAddNew.Enabled = frmToUpdate.lnkLoadStopOrdersAddNew.Enabled And objPolicy.CanCreate

                    If frmToUpdate.AddNew Then
                        ' For a new load, adding new stop orders needs stop create and order
                        ' create rights, and delete and add follow stop create rights. For an
                        ' existing load, AddNew needs stop edit and order create rights, Delete
                        ' needs stop delete, and Add needs stop edit. For example, an existing
                        ' load with stop CanEdit True but CanCreate False keeps AddNew disabled
                        ' because of the line above.
                        frmToUpdate.lnkLoadStopOrdersAddNew.Enabled = frmToUpdate.lnkLoadStopOrdersAddNew.Enabled And objPolicy.CanCreate And bCanCreateLoadOrders
                        frmToUpdate.lnkLoadStopOrdersDelete.Enabled = frmToUpdate.lnkLoadStopOrdersDelete.Enabled And objPolicy.CanCreate
                        frmToUpdate.lnkLoadStopOrdersAdd.Enabled = frmToUpdate.lnkLoadStopOrdersAdd.Enabled And objPolicy.CanCreate
                    Else
                        frmToUpdate.lnkLoadStopOrdersAddNew.Enabled = frmToUpdate.lnkLoadStopOrdersAddNew.Enabled And objPolicy.CanEdit And bCanCreateLoadOrders
                        frmToUpdate.lnkLoadStopOrdersDelete.Enabled = frmToUpdate.lnkLoadStopOrdersDelete.Enabled And objPolicy.CanDelete
                        frmToUpdate.lnkLoadStopOrdersAdd.Enabled = frmToUpdate.lnkLoadStopOrdersAdd.Enabled And objPolicy.CanEdit
                    End If

                    objPolicy = mobjUserInfo.GetPolicy("Customer Invoice")
                    ' Charges on the load use the Customer Invoice policy: add needs create,
                    ' delete needs delete, the edit link needs view or edit and is labelled by
                    ' edit rights, and the whole frame needs any right.
                    frmToUpdate.lnkAddCharge.Enabled = frmToUpdate.lnkAddCharge.Enabled And objPolicy.CanCreate
                    frmToUpdate.lnkDeleteCharge.Enabled = frmToUpdate.lnkDeleteCharge.Enabled And objPolicy.CanDelete
                    frmToUpdate.lnkEditCharge.Enabled = frmToUpdate.lnkEditCharge.Enabled And (objPolicy.CanView Or objPolicy.CanEdit)
                    If objPolicy.CanEdit = True Then
                        frmToUpdate.lnkEditCharge.Text = "Edit"
                    Else
                        frmToUpdate.lnkEditCharge.Text = "View"
                    End If
                    frmToUpdate.fraCharges.Enabled = frmToUpdate.fraCharges.Enabled And (objPolicy.CanView Or objPolicy.CanEdit Or objPolicy.CanCreate Or objPolicy.CanDelete)

                    objPolicy = mobjUserInfo.GetPolicy("Carrier Invoice")
                    ' Costs mirror charges but use the Carrier Invoice policy.
                    frmToUpdate.lnkAddCost.Enabled = frmToUpdate.lnkAddCost.Enabled And objPolicy.CanCreate
                    frmToUpdate.lnkDeleteCost.Enabled = frmToUpdate.lnkDeleteCost.Enabled And objPolicy.CanDelete
                    frmToUpdate.lnkEditCost.Enabled = frmToUpdate.lnkEditCost.Enabled And (objPolicy.CanView Or objPolicy.CanEdit)
                    If objPolicy.CanEdit = True Then
                        frmToUpdate.lnkEditCost.Text = "Edit"
                    Else
                        frmToUpdate.lnkEditCost.Text = "View"
                    End If
                    frmToUpdate.fraCosts.Enabled = frmToUpdate.fraCosts.Enabled And (objPolicy.CanView Or objPolicy.CanEdit Or objPolicy.CanCreate Or objPolicy.CanDelete)

                Case "frmLoadInvoice"
                    Dim frmToUpdate As frmLoadInvoice = frm


                    ' "Charge" matches case-insensitively. Any other LoadInvoiceType is treated as
                    ' a carrier invoice.
                    If frmToUpdate.LoadInvoiceType = "Charge" Then
                        objPolicy = mobjUserInfo.GetPolicy("Customer Invoice")
                        ' The OK button needs create rights for a new invoice and edit rights for
                        ' an existing one.
                        If frmToUpdate.AddNew Then
                            frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanCreate
                        Else
                            frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanEdit
                        End If

                        objPolicy = mobjUserInfo.GetPolicy("Load Order")
                        ' In the charge branch, the orders link is labelled and enabled from the
                        ' Load Order policy. For example, with view but no edit rights it reads
                        ' "View" and stays enabled.
                        If objPolicy.CanEdit = True Then
                            frmToUpdate.lnkOrdersEdit.Text = "Edit"
                        Else
                            frmToUpdate.lnkOrdersEdit.Text = "View"
                        End If
                        frmToUpdate.lnkOrdersEdit.Enabled = frmToUpdate.lnkOrdersEdit.Enabled And (objPolicy.CanEdit Or objPolicy.CanView)

                        ' The grid's DataSource is cast to DataView. Any other source type throws
                        ' here and is reported by the outer Catch. The DataView's add, edit and
                        ' delete permissions are ANDed with the policy, choosing create rights for
                        ' a new invoice and edit rights otherwise.
                        If Not (frmToUpdate.grdCharges.DataSource Is Nothing) Then
                            If frmToUpdate.AddNew Then
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew And objPolicy.CanCreate
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit And objPolicy.CanCreate
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete And objPolicy.CanCreate
                            Else
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew And objPolicy.CanEdit
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit And objPolicy.CanEdit
                                CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete And objPolicy.CanEdit
                            End If
                        End If
                    Else
                        objPolicy = mobjUserInfo.GetPolicy("Carrier Invoice")
                        If frmToUpdate.AddNew Then
                            frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanCreate
                        Else
                            frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanEdit
                        End If
                    End If

                    ' Runs for both invoice types. At this point objPolicy is the Load Order
                    ' policy in the charge branch, which repeats the narrowing already applied
                    ' above with the same result, and the Carrier Invoice policy otherwise.
                    If Not (frmToUpdate.grdCharges.DataSource Is Nothing) Then
                        If frmToUpdate.AddNew Then
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew And objPolicy.CanCreate
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit And objPolicy.CanCreate
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete And objPolicy.CanCreate
                        Else
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowNew And objPolicy.CanEdit
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowEdit And objPolicy.CanEdit
                            CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete = CType(frmToUpdate.grdCharges.DataSource, DataView).AllowDelete And objPolicy.CanEdit
                        End If
                    End If

                Case "frmLoadOrder"
                    Dim frmToUpdate As frmLoadOrder = frm

                    objPolicy = mobjUserInfo.GetPolicy("Load Order")
                    ' frm and frmToUpdate are the same object, so reading AddNew through either
                    ' gives the same value.
                    If frm.AddNew Then
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanCreate
                    Else
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanEdit
                    End If

                Case "frmLoadOrderDownload"
                    Dim frmToUpdate As frmLoadOrderDownload = frm

                    If frmToUpdate.ReturnForm Is Nothing Then
                        'If not coming from add load screen
                        objPolicy = mobjUserInfo.GetPolicy("Create Load From Order Download")
                        ' Opened on its own, OK needs the create-load-from-download flag and
                        ' Cancel needs the import flag. Opened from the add-load screen, only OK
                        ' is narrowed, by the import flag, and Cancel is left as the form set it.
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.Allow

                        objPolicy = mobjUserInfo.GetPolicy("Import Order Download")
                        frmToUpdate.lnkCancel.Enabled = frmToUpdate.lnkCancel.Enabled And objPolicy.Allow
                    Else
                        'If coming from add load screen
                        objPolicy = mobjUserInfo.GetPolicy("Import Order Download")
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.Allow
                    End If

                Case "frmLoadOrders"
                    Dim frmToUpdate As frmLoadOrders = frm

                    objPolicy = mobjUserInfo.GetPolicy("Load Order")
                    ' Only the new-order link is gated on this form, by Load Order CanCreate.
                    frmToUpdate.lnkNewOrder.Enabled = frmToUpdate.lnkNewOrder.Enabled And objPolicy.CanCreate

                Case "frmLoadStop"
                    Dim frmToUpdate As frmLoadStop = frm

                    objPolicy = mobjUserInfo.GetPolicy("Load Stop")

                    ' The OK button needs stop create rights for a new stop and stop edit rights
                    ' for an existing one.
                    If frmToUpdate.AddNew Then
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanCreate
                    Else
                        frmToUpdate.lnkOk.Enabled = frmToUpdate.lnkOk.Enabled And objPolicy.CanEdit
                    End If

                Case "frmRateProfileCustomerPricing"
                    Dim frmToUpdate As frmRateProfileCustomerPricing = frm

                    objPolicy = mobjUserInfo.GetPolicy("Rate Profile")
                    ' Add, edit and delete of customer pricing map one-to-one to create, edit and
                    ' delete rights on the Rate Profile policy.
                    frmToUpdate.lnkAddCustomerPricing.Enabled = frmToUpdate.lnkAddCustomerPricing.Enabled And objPolicy.CanCreate
                    frmToUpdate.lnkEditCustomerPricing.Enabled = frmToUpdate.lnkEditCustomerPricing.Enabled And objPolicy.CanEdit
                    frmToUpdate.lnkDeleteCustomerPricing.Enabled = frmToUpdate.lnkDeleteCustomerPricing.Enabled And objPolicy.CanDelete

            End Select

        Catch ex As Exception
            ' Reports the failure without rethrowing. Controls changed before the failing line
            ' keep their new state.
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each File function keeps its current enabled state and is ANDed with a right, so this can
    ''' only disable. The caller must re-enable these functions before activating another form, or
    ''' access removed for one form carries over to the next. Save uses CanCreate for a new record
    ''' and CanEdit otherwise, and is always off for a read-only form. For example, CanEdit True on
    ''' a read-only existing record leaves Save disabled.
    ''' </summary>
    Private Sub UpdateToolbar(ByVal obj As BridaLin.ClientObjects.clsPolicy, ByVal bIsReadOnly As Boolean, ByVal bAddNew As Boolean)
        With basMain.pfrmMDIMain
            .SetApplicationFunction("File.New", .IsApplicationFunctionEnabled("File.New") And obj.CanCreate)
            .SetApplicationFunction("File.Open", .IsApplicationFunctionEnabled("File.Open") And obj.CanView)
            .SetApplicationFunction("File.Delete", .IsApplicationFunctionEnabled("File.Delete") And obj.CanDelete)
            If bAddNew Then
                .SetApplicationFunction("File.Save", .IsApplicationFunctionEnabled("File.Save") And obj.CanCreate And (bIsReadOnly = False))
            Else
                .SetApplicationFunction("File.Save", .IsApplicationFunctionEnabled("File.Save") And obj.CanEdit And (bIsReadOnly = False))
            End If
        End With

    End Sub

    ''' <summary>
    ''' Get the subscriber id for the search context.
    ''' </summary>
    ''' <value></value>
    ''' <returns>The selected subscriber id</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SearchContextSubscriberID() As Integer
        Get
            ' Read-only here. UpdateUserMenus shows File.ChangeSubscriber only when this is 0.
            Return Me.mobjUserInfo.SearchContextSubscriberID
        End Get
    End Property

    Public Property UseWizardForNewLoads() As Boolean
        Get
            ' The remaining preference flags are plain pass-throughs. Nothing in this class reads
            ' them, so their effect depends entirely on other callers.
            Return mobjUserInfo.UseWizardForNewLoads
        End Get
        Set(ByVal value As Boolean)
            mobjUserInfo.UseWizardForNewLoads = value
        End Set

    End Property

    Public Property SendWebOrderCreatedNotification() As Boolean
        Get
            Return mobjUserInfo.SendWebOrderCreatedNotification
        End Get
        Set(ByVal value As Boolean)
            mobjUserInfo.SendWebOrderCreatedNotification = value
        End Set
    End Property
    Public Property SendWebQuoteRequestNotification() As Boolean
        Get
            Return mobjUserInfo.SendWebQuoteRequestNotification
        End Get
        Set(ByVal value As Boolean)
            mobjUserInfo.SendWebQuoteRequestNotification = value
        End Set
    End Property

    Public Property UseDigitalSignature() As Boolean
        Get
            Return mobjUserInfo.UseDigitalSignature
        End Get
        Set(ByVal value As Boolean)
            mobjUserInfo.UseDigitalSignature = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the employee ID that corresponds to the user, if any.  This is intended
    ''' to be used to associate the logged-in user with invoices they enter, and to add a
    ''' convenient way to view all work generated by that employee, though perhaps other
    ''' uses will arise as well.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EmployeeID() As Integer
        Get
            Return Me.mobjUserInfo.EmployeeID
        End Get
        Set(ByVal Value As Integer)
            Me.mobjUserInfo.EmployeeID = Value
        End Set
    End Property
End Class
