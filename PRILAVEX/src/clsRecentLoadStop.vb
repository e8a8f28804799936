''' <summary>
''' Plain record of a stop's contact, address and opening hours. The setters store values without
''' checks. Unset strings are Nothing, not "", and StopContactID is 0 until set.
''' </summary>
Public Class clsRecentLoadStop
    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so each one is reached only through the
    ''' property of matching name below. Since 0 is also the starting value, a stop whose ID was set
    ''' to 0 cannot be told apart from one never given an ID.
    ''' </summary>
    Dim mintStopContactID As Integer
    Dim mstrStopName As String
    Dim mstrStopStreet As String
    Dim mstrStopCity As String
    ''' <summary>
    ''' Zip and state are kept as text, so leading zeros and any local format are preserved.
    ''' </summary>
    Dim mstrStopZip As String
    Dim mstrStopState As String
    ''' <summary>
    ''' Country is held apart from state and city, and nothing here checks that the three agree with
    ''' each other.
    ''' </summary>
    Dim mstrStopCountry As String
    ''' <summary>
    ''' The four contact-person fields are free text, so a phone or fax number keeps any spaces,
    ''' dashes or prefixes it was given.
    ''' </summary>
    Dim mstrStopContactPersonName As String
    Dim mstrStopContactPersonPhone As String
    Dim mstrStopContactPersonFax As String
    Dim mstrStopContactPersonEmail As String
    ''' <summary>
    ''' Open and close times are kept as text exactly as given; nothing here parses or compares
    ''' them.
    ''' </summary>
    Dim mstrStopOpenTime As String
    Dim mstrStopCloseTime As String

    ''' <summary>
    ''' Get returns the stored value and Set replaces it, so the next read returns the last value
    ''' written. No event is raised, so other objects are not told of a change.
    ''' </summary>
    Public Property StopContactID() As Integer
        Get
            Return mintStopContactID
        End Get
        Set(ByVal Value As Integer)
            mintStopContactID = Value
        End Set
    End Property
    Public Property StopName() As String
        Get
            Return mstrStopName
        End Get
        Set(ByVal Value As String)
            mstrStopName = Value
        End Set
    End Property
    Public Property StopStreet() As String
        Get
            Return mstrStopStreet
        End Get
        Set(ByVal Value As String)
            mstrStopStreet = Value
        End Set
    End Property
    Public Property StopCity() As String
        Get
            Return mstrStopCity
        End Get
        Set(ByVal Value As String)
            mstrStopCity = Value
        End Set
    End Property
    Public Property StopZip() As String
        Get
            Return mstrStopZip
        End Get
        Set(ByVal Value As String)
            mstrStopZip = Value
        End Set
    End Property
    Public Property StopState() As String
        Get
            Return mstrStopState
        End Get
        Set(ByVal Value As String)
            mstrStopState = Value
        End Set
    End Property
    Public Property StopCountry() As String
        Get
            Return mstrStopCountry
        End Get
        Set(ByVal Value As String)
            mstrStopCountry = Value
        End Set
    End Property
    Public Property StopContactPersonName() As String
        Get
            Return mstrStopContactPersonName
        End Get
        Set(ByVal Value As String)
            mstrStopContactPersonName = Value
        End Set
    End Property
    Public Property StopContactPersonPhone() As String
        Get
            Return mstrStopContactPersonPhone
        End Get
        Set(ByVal Value As String)
            mstrStopContactPersonPhone = Value
        End Set
    End Property
    Public Property StopContactPersonFax() As String
        Get
            Return mstrStopContactPersonFax
        End Get
        Set(ByVal Value As String)
            mstrStopContactPersonFax = Value
        End Set
    End Property

    Public Property StopContactPersonEmail() As String
        Get
            Return mstrStopContactPersonEmail
        End Get
        Set(ByVal Value As String)
            mstrStopContactPersonEmail = Value
        End Set
    End Property
    ''' <summary>
    ''' Open and close times are set through separate properties, so setting one never changes or
    ''' checks the other, and a close time earlier than the open time is kept as written.
    ''' </summary>
    Public Property StopOpenTime() As String
        Get
            Return mstrStopOpenTime
        End Get
        Set(ByVal Value As String)
            mstrStopOpenTime = Value
        End Set
    End Property
    ''' <summary>
    ''' StopCloseTime may be set before or after StopOpenTime, since neither setter reads the other
    ''' field.
    ''' </summary>
    Public Property StopCloseTime() As String
        Get
            Return mstrStopCloseTime
        End Get
        Set(ByVal Value As String)
            mstrStopCloseTime = Value
        End Set
    End Property
End Class
