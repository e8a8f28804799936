Namespace ClientObjects
''' <summary>
''' Every field starts as an empty string, so a value the carrier never set reads as "" rather than
''' Nothing.
''' </summary>
Public Class clsBillOfLadingTenderResult
    Public TenderStatus As String = ""          'Accepted/Declined
    Public TenderMethod As String = ""          'API/EDI/Email/Other
    Public TenderLocation As String = ""        'Carrier system code
    Public TenderReferenceNumber As String = "" 'Refrence # returned by API
    Public TenderPRONumberAssigned As String = "" 'PRO Number Assigned this is the key that maps the tender result to the shipment
    Public TenderErrorMessage As String = "" 'Any error messages
    Public TenderBOLNumber As String = "" 'BOL assigned by the carrier
    Public TenderBOLURL As String = "" 'URL to the BOL
    Public TenderBOLLabelURL As String = "" 'URL to the label if available
    Public TenderPickupTerminalCode As String = ""
    Public TenderPickupTerminalName As String = ""
    Public TenderPickupTerminalContactName As String = ""
    Public TenderPickupTerminalPhone As String = ""
    Public TenderPickupTerminalFaxNumber As String = ""
    Public TenderPickupTerminalStreet As String = ""
    Public TenderPickupTerminalCity As String = ""
    Public TenderPickupTerminalState As String = ""
    Public TenderPickupTerminalZip As String = ""
    Public TenderPickupTerminalCountry As String = ""
    Public TenderPickupTerminalEmailAddress As String = ""

End Class

''' <summary>
''' Because this class is Serializable, the settings dictionary, activator and user info get
''' serialized with it, so each must be serializable or serialization throws.
''' </summary>
<Serializable()> _
Public Class clsClientObject
    Protected mRequestSettings As IDictionary
    Protected mobjObjectActivator As clsObjectActivator

    Protected mobjUserInfo As clsUserInfo
    Public ReadOnly Property UserInfo As clsUserInfo
        Get
            Return mobjUserInfo
        End Get
    End Property

    ''' <summary>
    ''' References are stored as passed, with no null check, so UserInfo returns whatever was given
    ''' here, Nothing included.
    ''' </summary>
    Public Sub New(ByVal RequestSettings As System.Collections.IDictionary, _
                   ByVal objObjectActivator As clsObjectActivator, ByVal objUserInfo As clsUserInfo)
        mRequestSettings = RequestSettings
        mobjObjectActivator = objObjectActivator
        mobjUserInfo = objUserInfo
    End Sub
End Class
End Namespace
