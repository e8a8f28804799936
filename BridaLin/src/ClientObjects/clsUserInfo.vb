Imports System
Imports System.Collections

Namespace ClientObjects
''' <summary>
''' Carries one logged-in user's identity, company and subscriber details, server and update
''' locations, defaults and permission flags, plus the role and policy tables that GetPolicy,
''' IsInRole and SearchContextSubscriberID consult. Because the class is Serializable, every field
''' is written out with it, including whatever objects are stored in the three dictionaries. Those
''' stored objects must be serializable too, or serializing the whole instance fails.
''' </summary>
<Serializable()> _
Public Class clsUserInfo
    Private mintSubscriberLoginID As Integer
    Private mstrUserName As String
    Private mstrPassword As String
    Private mstrFirstName As String
    Private mstrMiddleName As String
    Private mstrLastName As String
    Private mstrPhoneNumber As String
    Private mstrFaxNumber As String
    Private mstrEmailAddress As String
    Private mintCompanyID As Integer
    Private mstrCompanyName As String
    Private mstrCompanyPhone As String
    ''' <summary>
    ''' Besides backing SubscriberID, this is the value SearchContextSubscriberID falls back to when
    ''' the user may not search across the whole company.
    ''' </summary>
    Private mintSubscriberID As Integer
    Private mstrSubscriberName As String
    Private mstrSubscriberPhone As String
    Private mstrSubscriberFax As String
    Private mstrInvoiceReportPath As String
    Private mstrApplicationReportServiceURL As String
    Private mstrBOLoginServerLocation As String
    Private mstrBackupBOLoginServerLocation As String
    Private mstrBOServerURL As String
    Private mstrBackupBOServerURL As String
    ''' <summary>
    ''' Left unset, this and the next field still read back through their properties as "US" and
    ''' "English", because the getters substitute those values.
    ''' </summary>
    Private mstrDefaultCountry As String
    Private mstrDefaultSystemOfMeasurement As String
    Private mstrInternetTruckstopAccountNumber As String
    Private mstrGetLoadedUserName As String
    Private mstrGetLoadedEmailAddress As String
    Private mstrDATAccountNumber As String
    Private mstrDATPassword As String
    Private mstrDATUserName As String
    Private mstrDATSubAccountNumber As String
    Private mstrDATPhoneNumber As String
    Private mstrDefaultTFConnector As String
    Private mintDefaultEquipmentTypeID As Integer
    Private mintDefaultLoadTypeID As Integer
    Private mbUseDigitalSignature As Boolean
    Private mbForceChangePassword As Boolean
    Private mbAllowMessaging As Boolean
    Private mbAllowAudit As Boolean
    Private mbAllowClaims As Boolean
    Private mbAllowOrders As Boolean
    Private mbAllowImages As Boolean
    Private mstrPRONumberType As String
    Private mintDefaultBillToContactID As Integer
    Private mstrDefaultBillToContactCode As String
    Private mintEmployeeID As Integer
    Private mstrDefaultAreaCode As String
    Private mstrApplicationAutoUpdateURL As String
    Private mstrApplicationAutoUpdatePath As String
    Private mstrApplicationEXE As String
    Private mstrVersion As String
    Private mstrReleaseNotes As String
    Private mbForceUpdate As Boolean
    Private mbDeveloper As Boolean
    Private mbUseWizardForNewLoads As Boolean
    Private mbSendWebOrderCreatedNotification As Boolean
    Private mbSendWebQuoteRequestNotification As Boolean
    ''' <summary>
    ''' The only private field with an initializer, so DefaultImportExportDomestic returns "D" until
    ''' a caller assigns something else. Unlike DefaultCountry, its getter has no fallback, so an
    ''' assigned Nothing or "" is returned as is.
    ''' </summary>
    Private mstrDefaultImportExportDomestic As String = "D"
    ''' <summary>
    ''' Public field that the constructor fills with a new Hashtable. Nothing in this class adds to
    ''' it or reads from it, so callers decide its keys and values.
    ''' </summary>
    Public LoadTypePreferences As IDictionary  'Collection of LoadType Prefs
    ''' <summary>
    ''' IsInRole checks this only for the presence of a key. The value stored under a role name is
    ''' never looked at, so any non-Nothing value marks membership.
    ''' </summary>
    Public Roles As IDictionary = New Hashtable
    ''' <summary>
    ''' Keyed by policy name. GetPolicy casts each looked-up value to clsPolicy, so storing any
    ''' other type makes that lookup behave as if the policy were missing.
    ''' </summary>
    Public Policies As IDictionary = New Hashtable

    ''' <summary>
    ''' Returns 0 when the "Company Search" policy resolves to Allow = True, and the user's own
    ''' SubscriberID otherwise. GetPolicy forces Allow on for the Administrator role, so an
    ''' administrator always gets 0. A user without that role whose policy has Allow = False and
    ''' SubscriberID 42 gets 42.
    ''' </summary>
    Public ReadOnly Property SearchContextSubscriberID() As Integer
        Get
            Dim intSearchContextSubscriberID As Integer

            'Check if context is corp level, leave ctx sub empty if corp level. Else use login sub
            If (GetPolicy("Company Search").Allow = True) Then
                intSearchContextSubscriberID = 0
            Else
                intSearchContextSubscriberID = mintSubscriberID
            End If

            Return intSearchContextSubscriberID
        End Get
    End Property

    ''' <summary>
    ''' Sets the flag that IsDeveloper reports. It becomes True only when strPassword equals the one
    ''' literal in the Case below, and False for any other value, including Nothing. Each call
    ''' overwrites the previous result.
    ''' </summary>
    Public Sub SetIsDeveloperBit(ByVal strUserName As String, ByVal strPassword As String)
        ' Me is a developer or not.
        Select Case strPassword
            Case "DEVELOPER_PASSWORD_PLACEHOLDER"
                mbDeveloper = True
            Case Else
                mbDeveloper = False
        End Select
    End Sub

    ''' <summary>
    ''' Returns the entry stored in Policies under strPolicyName. A missing name, a value that isn't
    ''' a clsPolicy, or a lookup that throws (for example a Nothing key or a Nothing Policies table)
    ''' all lead to a fresh clsPolicy with HasRights set instead. The administrator override is
    ''' applied last in every case.
    ''' </summary>
    Public Function GetPolicy(ByVal strPolicyName As String) As clsPolicy
        Dim objPolicy As clsPolicy
        Dim bPolicyFound As Boolean
        Try
            'Use the policy set
            bPolicyFound = False
            ' A Hashtable returns Nothing for a key it doesn't hold rather than throwing, which is
            ' why the Nothing check below is needed as well as the Catch. String keys match
            ' case-sensitively.
            objPolicy = CType(Policies(strPolicyName), clsPolicy)
            If objPolicy Is Nothing Then
                bPolicyFound = False
            Else
                bPolicyFound = True
            End If

        Catch ex As Exception
            bPolicyFound = False
        End Try

        If bPolicyFound = False Then
            'Not found - give rights to everything
            objPolicy = New clsPolicy
            ' A missing policy is not treated as a denial: the substitute grants HasRights. Its
            ' other flags keep whatever defaults clsPolicy gives them.
            objPolicy.HasRights = True
        End If

        'Administrators have full control of system
        If IsInRole("Administrator") = True Then
            ' This runs after the lookup, so it overrides both a stored policy and the substitute.
            ' When the policy came from Policies, these assignments change that stored entry
            ' itself, so later lookups by any caller see the granted flags.
            objPolicy.Allow = True
            objPolicy.CanCreate = True
            objPolicy.CanView = True
            objPolicy.CanEdit = True
            objPolicy.CanDelete = True
        End If

        Return objPolicy
    End Function

    ''' <summary>
    ''' Membership means strRole is present as a key in Roles, and the default Hashtable compares
    ''' keys case-sensitively. A Nothing role name or a Nothing Roles table raises an exception,
    ''' which is caught and reported as False.
    ''' </summary>
    Public Function IsInRole(ByVal strRole As String) As Boolean
        Dim bIsInRole As Boolean
        Try
            bIsInRole = False
            bIsInRole = Roles(strRole) IsNot Nothing
        Catch ex As Exception
            bIsInRole = False
        End Try
        Return bIsInRole
    End Function

    Public Property SubscriberLoginID() As Integer
        Get
            Return mintSubscriberLoginID
        End Get
        Set(ByVal Value As Integer)
            mintSubscriberLoginID = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return mstrUserName
        End Get
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned exactly as given. SetIsDeveloperBit takes its password as an argument
    ''' and does not read this property.
    ''' </summary>
    Public Property Password() As String
        Get
            Return mstrPassword
        End Get
        Set(ByVal Value As String)
            mstrPassword = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return mstrFirstName
        End Get
        Set(ByVal Value As String)
            mstrFirstName = Value
        End Set
    End Property

    Public Property MiddleName() As String
        Get
            Return mstrMiddleName
        End Get
        Set(ByVal Value As String)
            mstrMiddleName = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return mstrLastName
        End Get
        Set(ByVal Value As String)
            mstrLastName = Value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return mstrPhoneNumber
        End Get
        Set(ByVal Value As String)
            mstrPhoneNumber = Value
        End Set
    End Property

    Public Property FaxNumber() As String
        Get
            Return mstrFaxNumber
        End Get
        Set(ByVal Value As String)
            mstrFaxNumber = Value
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return mstrEmailAddress
        End Get
        Set(ByVal Value As String)
            mstrEmailAddress = Value
        End Set
    End Property

    Public Property CompanyID() As Integer
        Get
            Return mintCompanyID
        End Get
        Set(ByVal Value As Integer)
            mintCompanyID = Value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    Public Property CompanyPhone() As String
        Get
            Return mstrCompanyPhone
        End Get
        Set(ByVal Value As String)
            mstrCompanyPhone = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing this also changes what SearchContextSubscriberID returns for users without
    ''' company-wide search.
    ''' </summary>
    Public Property SubscriberID() As Integer
        Get
            Return mintSubscriberID
        End Get
        Set(ByVal Value As Integer)
            mintSubscriberID = Value
        End Set
    End Property

    Public Property SubscriberName() As String
        Get
            Return mstrSubscriberName
        End Get
        Set(ByVal Value As String)
            mstrSubscriberName = Value
        End Set
    End Property

    Public Property SubscriberPhone() As String
        Get
            Return mstrSubscriberPhone
        End Get
        Set(ByVal Value As String)
            mstrSubscriberPhone = Value
        End Set
    End Property

    Public Property SubscriberFax() As String
        Get
            Return mstrSubscriberFax
        End Get
        Set(ByVal Value As String)
            mstrSubscriberFax = Value
        End Set
    End Property

    Public Property ApplicationAutoUpdateURL() As String
        Get
            Return mstrApplicationAutoUpdateURL
        End Get
        Set(ByVal value As String)
            mstrApplicationAutoUpdateURL = value
        End Set
    End Property

    Public Property ApplicationAutoUpdatePath() As String
        Get
            Return mstrApplicationAutoUpdatePath
        End Get
        Set(ByVal value As String)
            mstrApplicationAutoUpdatePath = value
        End Set
    End Property

    ''' <summary>
    ''' This class holds the primary and backup locations side by side but never chooses between
    ''' them; that choice is left to callers.
    ''' </summary>
    Public Property BOLoginServerLocation() As String
        Get
            Return mstrBOLoginServerLocation
        End Get
        Set(ByVal value As String)
            mstrBOLoginServerLocation = value
        End Set
    End Property

    Public Property BackupBOLoginServerLocation() As String
        Get
            Return mstrBackupBOLoginServerLocation
        End Get
        Set(ByVal value As String)
            mstrBackupBOLoginServerLocation = value
        End Set
    End Property

    Public Property BOServerURL() As String
        Get
            Return mstrBOServerURL
        End Get
        Set(ByVal value As String)
            mstrBOServerURL = value
        End Set
    End Property

    Public Property BackupBOServerURL() As String
        Get
            Return mstrBackupBOServerURL
        End Get
        Set(ByVal value As String)
            mstrBackupBOServerURL = value
        End Set
    End Property

    Public Property ApplicationEXE() As String
        Get
            Return mstrApplicationEXE
        End Get
        Set(ByVal value As String)
            mstrApplicationEXE = value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return mstrVersion
        End Get
        Set(ByVal value As String)
            mstrVersion = value
        End Set
    End Property

    Public Property ReleaseNotes() As String
        Get
            Return mstrReleaseNotes
        End Get
        Set(ByVal value As String)
            mstrReleaseNotes = value
        End Set
    End Property

    Public Property ForceUpdate() As Boolean
        Get
            Return mbForceUpdate
        End Get
        Set(ByVal value As Boolean)
            mbForceUpdate = value
        End Set
    End Property


    Public Property ApplicationReportServiceURL() As String
        Get
            Return mstrApplicationReportServiceURL
        End Get
        Set(ByVal Value As String)
            mstrApplicationReportServiceURL = Value
        End Set
    End Property

    Public Property DefaultCountry() As String
        Get
            ' VB string equality treats Nothing as equal to "", so both an unset field and an
            ' explicit "" yield "US". Any other value, even " ", is returned unchanged.
            If mstrDefaultCountry = "" Then
                Return "US"
            Else
                Return mstrDefaultCountry
            End If
        End Get
        Set(ByVal Value As String)
            ' The raw value is stored, so the fallback is applied on every read and the field
            ' itself can stay Nothing.
            mstrDefaultCountry = Value
        End Set
    End Property

    Public Property DefaultSystemOfMeasurement() As String
        Get
            ' Same fallback as DefaultCountry: Nothing or "" reads back as "English", and anything
            ' else is returned unchanged.
            If mstrDefaultSystemOfMeasurement = "" Then
                Return "English"
            Else
                Return mstrDefaultSystemOfMeasurement
            End If
        End Get
        Set(ByVal Value As String)
            mstrDefaultSystemOfMeasurement = Value
        End Set
    End Property


    Public Property InternetTruckstopAccountNumber() As String
        Get
            Return mstrInternetTruckstopAccountNumber
        End Get
        Set(ByVal Value As String)
            mstrInternetTruckstopAccountNumber = Value
        End Set
    End Property


    Public Property GetLoadedUserName() As String
        Get
            Return mstrGetLoadedUserName
        End Get
        Set(ByVal Value As String)
            mstrGetLoadedUserName = Value
        End Set
    End Property


    Public Property GetLoadedEmailAddress() As String
        Get
            Return mstrGetLoadedEmailAddress
        End Get
        Set(ByVal Value As String)
            mstrGetLoadedEmailAddress = Value
        End Set
    End Property

    Public Property DATAccountNumber() As String
        Get
            Return mstrDATAccountNumber
        End Get
        Set(ByVal Value As String)
            mstrDATAccountNumber = Value
        End Set
    End Property

    Public Property DATPassword() As String
        Get
            Return mstrDATPassword
        End Get
        Set(ByVal Value As String)
            mstrDATPassword = Value
        End Set
    End Property

    Public Property DATUserName() As String
        Get
            Return mstrDATUserName
        End Get
        Set(ByVal Value As String)
            mstrDATUserName = Value
        End Set
    End Property


    Public Property DATSubAccountNumber() As String
        Get
            Return mstrDATSubAccountNumber
        End Get
        Set(ByVal Value As String)
            mstrDATSubAccountNumber = Value
        End Set
    End Property

    Public Property DATPhoneNumber() As String
        Get
            Return mstrDATPhoneNumber
        End Get
        Set(ByVal Value As String)
            mstrDATPhoneNumber = Value
        End Set
    End Property


    Public Property DefaultTFConnector() As String
        Get
            Return mstrDefaultTFConnector
        End Get
        Set(ByVal Value As String)
            mstrDefaultTFConnector = Value
        End Set
    End Property

    Public Property DefaultLoadTypeID() As Integer
        Get
            Return mintDefaultLoadTypeID
        End Get
        Set(ByVal Value As Integer)
            mintDefaultLoadTypeID = Value
        End Set
    End Property

    Public Property DefaultEquipmentTypeID() As Integer
        Get
            Return mintDefaultEquipmentTypeID
        End Get
        Set(ByVal Value As Integer)
            mintDefaultEquipmentTypeID = Value
        End Set
    End Property

    Public Property DefaultBillToContactID() As Integer
        Get
            Return mintDefaultBillToContactID
        End Get
        Set(ByVal Value As Integer)
            mintDefaultBillToContactID = Value
        End Set
    End Property


    Public Property DefaultBillToContactCode() As String
        Get
            Return mstrDefaultBillToContactCode
        End Get
        Set(ByVal Value As String)
            mstrDefaultBillToContactCode = Value
        End Set
    End Property

    Public Property UseDigitalSignature() As Boolean
        Get
            Return mbUseDigitalSignature
        End Get
        Set(ByVal Value As Boolean)
            mbUseDigitalSignature = Value
        End Set
    End Property

    Public Property ForceChangePassword() As Boolean
        Get
            Return mbForceChangePassword
        End Get
        Set(ByVal Value As Boolean)
            mbForceChangePassword = Value
        End Set
    End Property

    Public Property AllowMessaging() As Boolean
        Get
            Return mbAllowMessaging
        End Get
        Set(ByVal Value As Boolean)
            mbAllowMessaging = Value
        End Set
    End Property

    Public Property AllowAudit() As Boolean
        Get
            Return mbAllowAudit
        End Get
        Set(ByVal Value As Boolean)
            mbAllowAudit = Value
        End Set
    End Property

    Public Property AllowClaims() As Boolean
        Get
            Return mbAllowClaims
        End Get
        Set(ByVal Value As Boolean)
            mbAllowClaims = Value
        End Set
    End Property

    Public Property AllowOrders() As Boolean
        Get
            Return mbAllowOrders
        End Get
        Set(ByVal Value As Boolean)
            mbAllowOrders = Value
        End Set
    End Property

    Public Property AllowImages() As Boolean
        Get
            Return mbAllowImages
        End Get
        Set(ByVal Value As Boolean)
            mbAllowImages = Value
        End Set
    End Property


    Public Property PRONumberType() As String
        Get
            Return mstrPRONumberType
        End Get
        Set(ByVal Value As String)
            mstrPRONumberType = Value
        End Set
    End Property

    Public Property DefaultAreaCode() As String
        Get
            Return mstrDefaultAreaCode
        End Get
        Set(ByVal Value As String)
            mstrDefaultAreaCode = Value
        End Set
    End Property


    Public Property EmployeeID() As Integer
        Get
            Return mintEmployeeID
        End Get
        Set(ByVal Value As Integer)
            mintEmployeeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only; the value changes only through SetIsDeveloperBit and starts as False on a new
    ''' instance.
    ''' </summary>
    Public ReadOnly Property IsDeveloper() As Boolean
        Get
            Return mbDeveloper
        End Get
    End Property

    Public Property UseWizardForNewLoads() As Boolean
        Get
            Return mbUseWizardForNewLoads
        End Get
        Set(ByVal value As Boolean)
            mbUseWizardForNewLoads = value
        End Set
    End Property
    Public Property SendWebOrderCreatedNotification() As Boolean
        Get
            Return mbSendWebOrderCreatedNotification
        End Get
        Set(ByVal value As Boolean)
            mbSendWebOrderCreatedNotification = value
        End Set
    End Property
    Public Property SendWebQuoteRequestNotification() As Boolean
        Get
            Return mbSendWebQuoteRequestNotification
        End Get
        Set(ByVal value As Boolean)
            mbSendWebQuoteRequestNotification = value
        End Set
    End Property

    Public Property DefaultImportExportDomestic() As String
        Get
            Return mstrDefaultImportExportDomestic
        End Get
        Set(ByVal value As String)
            mstrDefaultImportExportDomestic = value
        End Set
    End Property

    ''' <summary>
    ''' Only LoadTypePreferences is created here. Roles and Policies get their Hashtables from their
    ''' field initializers, so all three start empty and non-Nothing on a new instance.
    ''' </summary>
    Public Sub New()
        LoadTypePreferences = New Hashtable
    End Sub


End Class

''' <summary>
''' Serializable holder of three integer IDs, each a public field that starts at 0. Because it is
''' Serializable, instances can be stored in a clsUserInfo's dictionaries without breaking that
''' object's serialization.
''' </summary>
<Serializable()> _
Public Class clsUserLoadTypePreference
    Public BillAsContactID As Integer
    Public DefaultChargeInvoiceGLCodeID As Integer
    Public DefaultCostInvoiceGLCodeID As Integer
End Class
End Namespace
