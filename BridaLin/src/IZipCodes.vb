''' <summary>
''' Declares zip code maintenance keyed by company, country and zip code, with no subscriber
''' argument. SaveZipCode takes a blnAddNew flag and returns a String rather than an Integer ID.
''' FindZipCodes adds city and state filters to the same key.
''' </summary>
Public Interface IZipCodes
#Region " Zip Codes "
    Function SaveZipCode(ByVal RequestSettings As IDictionary, ByVal blnAddNew As Boolean, ByVal intCompanyID As Integer, ByVal strCountry As String, ByVal strZipCode As String, ByVal strCity As String, ByVal strState As String) As String
    Function DeleteZipCode(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal strCountry As String, ByVal strZipCode As String) As Boolean
    Function GetZipCode(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal strCountry As String, ByVal strZipCode As String) As DataSet
    Function FindZipCodes(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal strCountry As String, ByVal strZipCode As String, ByVal strCity As String, ByVal strState As String) As DataSet
#End Region
End Interface
