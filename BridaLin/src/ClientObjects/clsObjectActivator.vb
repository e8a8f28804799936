' Hands out business-object interfaces to client code and defines a serializable bag of permission
' flags. clsObjectActivator has two modes. In the default remoting mode, GetObject builds an
' endpoint name from the requested interface type and asks the remoting runtime for a proxy. Once
' SetBOReferences has been called, it switches permanently to in-process mode and returns the
' references it was given, picking one by type name. clsPolicy only stores flags that callers set
' and read, and computes none of them.
Option Strict Off
Option Explicit On

Imports System

Namespace ClientObjects
''' <summary>
''' Serializable lets the runtime's formatters copy an instance by value, for example across a
''' remoting boundary, together with its field values.
''' </summary>
<Serializable()> _
Public Class clsObjectActivator
    Private mblnIsInit As Boolean = False
    Private mobjWellKnownTypes As System.Collections.IDictionary
    Private mdtTypesWithRelativeURLs As DataTable

    ''' <summary>
    ''' This is the prefix for every remoting endpoint URL; GetObject appends the file name to it
    ''' directly, so it must already end with whatever separator the endpoint needs.
    ''' </summary>
    Private mstrApplicationURL As String = ""
    Private mbIsWeb As Boolean = False
    ''' <summary>
    ''' Starts True, so GetObject uses remoting unless SetBOReferences has run; nothing shown sets
    ''' it back to True.
    ''' </summary>
    Private mbIsRemoting As Boolean = True

    'Business Object Interface
    Private mobjIAirports As IAirports
    Private mobjIAudits As IAudits
    Private mobjIBids As IBids
    Private mobjIClaims As IClaims
    Private mobjIConnection As IConnection
    Private mobjIContacts As IContacts
    Private mobjICustomerOrders As ICustomerOrders
    Private mobjIDrivers As IDrivers
    Private mobjIEmployees As IEmployees
    Private mobjIEquipment As IEquipment
    Private mobjIFilterSessions As IFilterSessions
    Private mobjIGLCodes As IGLCodes
    Private mobjIInvoices As IInvoices
    Private mobjILoads As ILoads
    Private mobjILoadInvoices As ILoadInvoices
    Private mobjILoadOrders As ILoadOrders
    Private mobjILookups As ILookups
    Private mobjIQuickView As IQuickView
    Private mobjIRateBases As IRateBases
    Private mobjIRateProfiles As IRateProfiles
    Private mobjIReports As IReports
    Private mobjISalesReps As ISalesReps
    Private mobjIShipmentRouting As IShipmentRouting
    Private mobjISystemIntegration As ISystemIntegration
    Private mobjISystemUtilities As ISystemUtilities
    Private mobjITrailers As ITrailers
    Private mobjITFConnectors As ITFConnectors
    Private mobjIUsers As IUsers
    Private mobjIWebUsers As IWebUsers
    Private mobjIZipCodes As IZipCodes

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores one reference per business interface and turns off remoting for this instance. Call
    ''' it before GetObject whenever in-process objects are wanted, because until then GetObject
    ''' goes through Activator.GetObject.
    ''' </summary>
    Public Sub SetBOReferences(ByRef objIAirports As IAirports, _
                                     ByRef objIAudits As IAudits, _
                                     ByRef objIBids As IBids, _
                                     ByRef objIClaims As IClaims, _
                                     ByRef objIConnection As IConnection, _
                                     ByRef objIContacts As IContacts, _
                                     ByRef objICustomerOrders As ICustomerOrders, _
                                     ByRef objIDrivers As IDrivers, _
                                     ByRef objIEmployees As IEmployees, _
                                     ByRef objIEquipment As IEquipment, _
                                     ByRef objIFilterSessions As IFilterSessions, _
                                     ByRef objIGLCodes As IGLCodes, _
                                     ByRef objIInvoices As IInvoices, _
                                     ByRef objILoads As ILoads, _
                                     ByRef objILoadInvoices As ILoadInvoices, _
                                     ByRef objILoadOrders As ILoadOrders, _
                                     ByRef objILookups As ILookups, _
                                     ByRef objIQuickView As IQuickView, _
                                     ByRef objIRateBases As IRateBases, _
                                     ByRef objIRateProfiles As IRateProfiles, _
                                     ByRef objIReports As IReports, _
                                     ByRef objISalesReps As ISalesReps, _
                                     ByRef objIShipmentRouting As IShipmentRouting, _
                                     ByRef objISystemIntegration As ISystemIntegration, _
                                     ByRef objISystemUtilities As ISystemUtilities, _
                                     ByRef objITrailers As ITrailers, _
                                     ByRef objITFConnectors As ITFConnectors, _
                                     ByRef objIUsers As IUsers, _
                                     ByRef objIWebUsers As IWebUsers, _
                                     ByRef objIZipCodes As IZipCodes)


        ' Clearing this first is what routes every later GetObject call to the stored references
        ' instead of building remote proxies.
        mbIsRemoting = False
        ' Each argument is copied into its matching field; GetObject later finds that field by the
        ' interface name without its first character.
        mobjIAirports = objIAirports
        mobjIAudits = objIAudits
        mobjIBids = objIBids
        mobjIClaims = objIClaims
        mobjIConnection = objIConnection
        mobjIContacts = objIContacts
        mobjICustomerOrders = objICustomerOrders
        mobjIDrivers = objIDrivers
        mobjIEmployees = objIEmployees
        mobjIEquipment = objIEquipment
        mobjIFilterSessions = objIFilterSessions
        mobjIGLCodes = objIGLCodes
        mobjIInvoices = objIInvoices
        mobjILoads = objILoads
        mobjILoadInvoices = objILoadInvoices
        mobjILoadOrders = objILoadOrders
        mobjILookups = objILookups
        mobjIQuickView = objIQuickView
        mobjIRateBases = objIRateBases
        mobjIRateProfiles = objIRateProfiles
        mobjIReports = objIReports
        mobjISalesReps = objISalesReps
        mobjIShipmentRouting = objIShipmentRouting
        mobjISystemIntegration = objISystemIntegration
        mobjISystemUtilities = objISystemUtilities
        mobjITrailers = objITrailers
        mobjITFConnectors = objITFConnectors
        mobjIUsers = objIUsers
        mobjIWebUsers = objIWebUsers
        mobjIZipCodes = objIZipCodes

    End Sub

    ''' <summary>
    ''' Read by GetObject only in remoting mode, where it is the URL prefix; in-process mode ignores
    ''' it.
    ''' </summary>
    Public Property ApplicationURL() As String
        Get
            Return mstrApplicationURL
        End Get
        Set(ByVal Value As String)
            mstrApplicationURL = Value
        End Set
    End Property

    Public Property IsWeb() As Boolean
        Get
            Return mbIsWeb
        End Get
        Set(ByVal Value As Boolean)
            mbIsWeb = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns an object for interface type t, either as a remoting proxy or as one of the
    ''' references stored by SetBOReferences. The caller casts the result to t.
    ''' </summary>
    Public Function GetObject(ByVal t As Type) As Object
        Dim objActivate As Object, objCustomObject As Object, strFileName As String
        Dim inxCommaPos As Integer

        ' The mode is fixed by whether SetBOReferences has been called, not by ApplicationURL or
        ' IsWeb.
        If mbIsRemoting Then
            ' The first character of the type name is dropped and the rest is wrapped as cls…rem.
            ' For example, IAirports gives "Airports", so the file name is "clsAirports.rem". The
            ' first character is removed whatever it is.
            strFileName = "cls" & t.Name.Substring(1, t.Name.Length - 1) & ".rem"
            ' Activator.GetObject returns a proxy for a well-known remote object at the URL.
            ' Building it does not contact the server, so a wrong URL or file name only fails when
            ' a member is first called.
            objActivate = Activator.GetObject(t, mstrApplicationURL & strFileName)
        Else
            ' The case key is the same name with its first character stripped as in remoting mode.
            ' A name that matches no case leaves objCustomObject unassigned, and the method
            ' returns Nothing.
            Select Case t.Name.Substring(1, t.Name.Length - 1)
                Case "Airports"
                    objCustomObject = mobjIAirports
                Case "Audits"
                    objCustomObject = mobjIAudits
                Case "Bids"
                    objCustomObject = mobjIBids
                Case "Claims"
                    objCustomObject = mobjIClaims
                Case "Connection"
                    objCustomObject = mobjIConnection
                Case "Contacts"
                    objCustomObject = mobjIContacts
                Case "CustomerOrders"
                    objCustomObject = mobjICustomerOrders
                Case "Drivers"
                    objCustomObject = mobjIDrivers
                Case "Employees"
                    objCustomObject = mobjIEmployees
                Case "Equipment"
                    objCustomObject = mobjIEquipment
                Case "FilterSessions"
                    objCustomObject = mobjIFilterSessions
                Case "GLCodes"
                    objCustomObject = mobjIGLCodes
                Case "Invoices"
                    objCustomObject = mobjIInvoices
                Case "Loads"
                    objCustomObject = mobjILoads
                Case "LoadInvoices"
                    objCustomObject = mobjILoadInvoices
                Case "LoadOrders"
                    objCustomObject = mobjILoadOrders
                Case "Lookups"
                    objCustomObject = mobjILookups
                ' MessageServer is reachable only in remoting mode, as clsMessageServer.rem; in
                ' this mode it raises an exception instead of returning Nothing.
                Case "MessageServer"
                    Throw New Exception("MessageServer object not supported for non-remoting activator.")
                Case "QuickView"
                    objCustomObject = mobjIQuickView
                Case "RateBases"
                    objCustomObject = mobjIRateBases
                Case "RateProfiles"
                    objCustomObject = mobjIRateProfiles
                Case "Reports"
                    objCustomObject = mobjIReports
                Case "SalesReps"
                    objCustomObject = mobjISalesReps
                Case "ShipmentRouting"
                    objCustomObject = mobjIShipmentRouting
                Case "SystemIntegration"
                    objCustomObject = mobjISystemIntegration
                Case "SystemUtilities"
                    objCustomObject = mobjISystemUtilities
                Case "Trailers"
                    objCustomObject = mobjITrailers
                Case "TFConnectors"
                    objCustomObject = mobjITFConnectors
                Case "Users"
                    objCustomObject = mobjIUsers
                Case "WebUsers"
                    objCustomObject = mobjIWebUsers
                Case "ZipCodes"
                    objCustomObject = mobjIZipCodes
            End Select
            ' Whatever reference SetBOReferences stored is returned as is, including Nothing if
            ' Nothing was passed for that interface.
            objActivate = objCustomObject
        End If

        Return objActivate

    End Function
End Class

''' <summary>
''' Holds the outcome of a permission check as plain flags. All flags default to False and the name
''' to an empty string, so a new instance grants nothing until a caller sets values.
''' </summary>
<Serializable()> _
Public Class clsPolicy
    Private mstrPolicyName As String = ""
    Private mbHasRights As Boolean = False
    Private mbCanCreate As Boolean = False
    Private mbCanDelete As Boolean = False
    Private mbCanEdit As Boolean = False
    Private mbCanView As Boolean = False
    Private mbAllow As Boolean = False

    ' The name of this policy
    Public Property PolicyName() As String
        Get
            Return mstrPolicyName
        End Get
        Set(ByVal Value As String)
            mstrPolicyName = Value
        End Set
    End Property

    ' Determines whether or not any rights have been assigned for this policy
    ' (basically if any rights (create, delete, edit, view) have been allowed
    Public Property HasRights() As Boolean
        Get
            ' HasRights is stored on its own and is not derived from CanCreate, CanDelete, CanEdit
            ' or CanView. Whoever fills in the policy must keep it consistent with those flags,
            ' since setting them does not update it.
            Return mbHasRights
        End Get
        Set(ByVal Value As Boolean)
            mbHasRights = Value
        End Set
    End Property

    ' Determines if the policy allows creation
    Public Property CanCreate() As Boolean
        Get
            Return mbCanCreate
        End Get
        Set(ByVal Value As Boolean)
            mbCanCreate = Value
        End Set
    End Property

    ' Determines if the policy allows deletes
    Public Property CanDelete() As Boolean
        Get
            Return mbCanDelete
        End Get
        Set(ByVal Value As Boolean)
            mbCanDelete = Value
        End Set
    End Property

    ' Determines if the policy allows edits
    Public Property CanEdit() As Boolean
        Get
            Return mbCanEdit
        End Get
        Set(ByVal Value As Boolean)
            mbCanEdit = Value
        End Set
    End Property

    ' Determines if the policy allows viewing
    Public Property CanView() As Boolean
        Get
            Return mbCanView
        End Get
        Set(ByVal Value As Boolean)
            mbCanView = Value
        End Set
    End Property

    ' Determines if a specified policy is allowed or not
    Public Property Allow() As Boolean
        Get
            ' Allow is likewise independent of the other flags; setting it changes none of them,
            ' and changing them does not affect it.
            Return mbAllow
        End Get
        Set(ByVal Value As Boolean)
            mbAllow = Value
        End Set
    End Property

End Class
End Namespace
