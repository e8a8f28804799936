' Declares reads, searches, saves and deletes for rate bases and their rates, scoped by company
' and subscriber IDs after RequestSettings. Get and Find members return a DataSet, Save members
' return an Integer, and Delete members return a Boolean. The rate members share one origin,
' destination and rate-type argument pattern between search and save.
Option Explicit On

Public Interface IRateBases

    Function GetRateBase( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseID As Integer) As DataSet

    Function GetRateBaseRate( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseRateID As Integer) As DataSet

    Function GetRateBaseTypes( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer,
    ByVal intSubscriberID As Integer) As DataSet

    ''' <summary>
    ''' Adds a trailing Boolean to the three-argument overload above; leaving it out selects that
    ''' overload.
    ''' </summary>
    Function GetRateBaseTypes( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer,
    ByVal intSubscriberID As Integer,
    ByVal bReturnOnlyInUse As Boolean) As DataSet

    Function GetRateBaseRates( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer,
    ByVal intSubscriberID As Integer,
    ByVal intRateBaseID As Integer) As DataSet


    Function GetRateBaseProfile( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseID As Integer) As DataSet

    ''' <summary>
    ''' Search criteria are an agent contact ID, a description String, an Integer date and a type
    ''' String.
    ''' </summary>
    Function FindRateBases( _
    ByVal RequestSettings As IDictionary,
    ByVal intCompanyID As Integer,
    ByVal intSubscriberID As Integer, _
    ByVal intAgentContactID As Integer,
    ByVal strRateBaseDescription As String,
    ByVal intRateBaseDate As Integer,
    ByVal strRateBaseType As String) As DataSet

	''' <summary>
	''' Takes the same origin and destination sequence as SaveRateBaseRate: a point String, a point
	''' type ID and a country String for each end, then the rate type ID.
	''' </summary>
	Function FindRateBaseRates( _
	ByVal RequestSettings As IDictionary,
	ByVal intCompanyID As Integer,
	ByVal intSubscriberID As Integer, _
	ByVal intAgentContactID As Integer,
	ByVal strOriginPoint As String,
	ByVal intOriginPointTypeID As Integer,
	ByVal strOriginPointCountry As String,
	ByVal strDestinationPoint As String,
	ByVal intDestinationPointTypeID As Integer,
	ByVal strDestinationPointCountry As String,
	ByVal intRateTypeID As Integer) As DataSet

    ''' <summary>
    ''' Takes the same agent, description, date and type fields that FindRateBases searches on, plus
    ''' three access Strings before strUserName.
    ''' </summary>
    Function SaveRateBase( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseID As Integer, _
    ByVal intAgentContactID As Integer, _
    ByVal strRateBaseDescription As String, _
    ByVal intRateBaseDate As Integer, _
    ByVal strRateBaseType As String, _
    ByVal strAccessUserName As String, _
    ByVal strAccessPassword As String, _
    ByVal strAccessAccountNumber As String, _
    ByVal strUserName As String) As Integer

    ''' <summary>
    ''' Rate values come as decRate, a Decimal unit range from and to, and then decRate1 through
    ''' decRate12, fifteen adjacent Decimals in all. Only their position tells them apart, so a
    ''' shifted argument still compiles. The Integer sort index comes last before the user name.
    ''' </summary>
    Function SaveRateBaseRate( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseRateID As Integer, _
    ByVal intRateBaseID As Integer, _
    ByVal strOriginPoint As String, _
    ByVal intOriginPointTypeID As Integer, _
  ByVal strOriginPointCountry As String, _
    ByVal strDestinationPoint As String, _
    ByVal intDestinationPointTypeID As Integer, _
  ByVal strDestinationPointCountry As String, _
  ByVal intRateTypeID As Integer, _
  ByVal decRate As Decimal, _
   ByVal decRateUnitRangeFrom As Decimal, _
   ByVal decRateUnitRangeTo As Decimal, _
    ByVal decRate1 As Decimal, _
    ByVal decRate2 As Decimal, _
    ByVal decRate3 As Decimal, _
    ByVal decRate4 As Decimal, _
    ByVal decRate5 As Decimal, _
    ByVal decRate6 As Decimal, _
    ByVal decRate7 As Decimal, _
    ByVal decRate8 As Decimal, _
    ByVal decRate9 As Decimal, _
    ByVal decRate10 As Decimal, _
    ByVal decRate11 As Decimal, _
    ByVal decRate12 As Decimal, _
    ByVal intSortIndex As Integer, _
    ByVal strUserName As String) As Integer

    Function DeleteRateBase( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseID As Integer, _
    ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Takes the rate row ID, while DeleteRateBase takes the rate base ID. Both are Integers in the
    ''' same slot.
    ''' </summary>
    Function DeleteRateBaseRate( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer, _
    ByVal intSubscriberID As Integer, _
    ByVal intRateBaseRateID As Integer, _
    ByVal strUserName As String) As Boolean

End Interface
