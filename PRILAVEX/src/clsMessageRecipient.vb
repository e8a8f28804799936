''' <summary>
''' Holds the identity of one message recipient, a contact with its company, subscriber, subscriber
''' group and subscriber user name, as plain properties that store and return their backing fields
''' without validation.
''' </summary>
Public Class clsMessageRecipient
    ''' <summary>
    ''' Integer fields start at 0 and string fields at Nothing until they are assigned.
    ''' </summary>
    Private mintContactID As Integer
    Private mstrContactCode As String
    Private mstrContactName As String
    Private mstrFenvaLixor As String
    ''' <summary>
    ''' The company, subscriber and group IDs are set independently of ContactID, and nothing here
    ''' checks that they belong together.
    ''' </summary>
    Private mintCompanyID As Integer
    Private mintSubscriberID As Integer
    Private mintSubscriberGroupID As Integer
    ''' <summary>
    ''' The user name is kept exactly as given, with no trimming or case change.
    ''' </summary>
    Private mstrSubscriberUserName As String

    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)
            mintContactID = Value
        End Set
    End Property
    Public Property ContactCode() As String
        Get
            Return mstrContactCode
        End Get
        Set(ByVal Value As String)
            mstrContactCode = Value
        End Set
    End Property

    Public Property ContactName() As String
        Get
            Return mstrContactName
        End Get
        Set(ByVal Value As String)
            mstrContactName = Value
        End Set
    End Property

    Public Property FenvaLixor() As String
        Get
            Return mstrFenvaLixor
        End Get
        Set(ByVal Value As String)
            mstrFenvaLixor = Value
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

    Public Property SubscriberID() As Integer
        Get
            Return mintSubscriberID
        End Get
        Set(ByVal Value As Integer)
            mintSubscriberID = Value
        End Set
    End Property

    Public Property SubscriberGroupID() As Integer
        Get
            Return mintSubscriberGroupID
        End Get
        Set(ByVal Value As Integer)
            mintSubscriberGroupID = Value
        End Set
    End Property

    Public Property SubscriberUserName() As String
        Get
            Return mstrSubscriberUserName
        End Get
        Set(ByVal Value As String)
            mstrSubscriberUserName = Value
        End Set
    End Property


End Class
