' Declares the driver operations: saving and finding drivers, recording driver events, listing
' statuses and follow-ups, and reading load history. Every member takes RequestSettings, a company
' ID and a subscriber ID first. Dates travel as Integer values, such as intDOB, intHireDate and
' intEventDate, and times as Strings. Of the three SaveDriver forms, two carry full personal data
' and one takes an employee ID instead.
Imports System.Collections.Generic

Public Interface IDrivers
    ''' <summary>
    ''' This form has 38 parameters. Many are adjacent Strings or Integers, for example five Integer
    ''' dates in a row, so a misordered argument still compiles.
    ''' </summary>
    Function SaveDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer, ByVal strDriverNumber As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal strTaxIDNumber As String, ByVal strDriversLicense As String, ByVal strEmpID As String, ByVal strDriverCode As String, ByVal intDOB As Integer, ByVal intPhysicalExpDate As Integer, ByVal intDriversLicenseExpDate As Integer, ByVal intHireDate As Integer, ByVal intReleaseDate As Integer, ByVal strDriverStreet As String, ByVal strDriverCity As String, ByVal strDriverState As String, ByVal strDriverZip As String, ByVal strDriverCountry As String, ByVal strDriverPhone1 As String, ByVal strDriverPhone2 As String, ByVal blnActive As Boolean, ByVal blnInsured As Boolean, ByVal blnHazmat As Boolean, ByVal blnEscrowed As Boolean, ByVal decFuelSurchargePct As Decimal, ByVal strDriverGroup As String, ByVal strFOID As String, ByVal strPayType As String, ByVal decPayRate1 As Decimal, ByVal decPayRate2 As Decimal, ByVal decPerDiemRate As Decimal, ByVal decStopRate As Decimal, ByVal strComments As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Identical to the previous form except that strFuelCardNumber is inserted after
    ''' strDriverCode, giving 39 parameters.
    ''' </summary>
    Function SaveDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer, ByVal strDriverNumber As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal strTaxIDNumber As String, ByVal strDriversLicense As String, ByVal strEmpID As String, ByVal strDriverCode As String, ByVal strFuelCardNumber As String, ByVal intDOB As Integer, ByVal intPhysicalExpDate As Integer, ByVal intDriversLicenseExpDate As Integer, ByVal intHireDate As Integer, ByVal intReleaseDate As Integer, ByVal strDriverStreet As String, ByVal strDriverCity As String, ByVal strDriverState As String, ByVal strDriverZip As String, ByVal strDriverCountry As String, ByVal strDriverPhone1 As String, ByVal strDriverPhone2 As String, ByVal blnActive As Boolean, ByVal blnInsured As Boolean, ByVal blnHazmat As Boolean, ByVal blnEscrowed As Boolean, ByVal decFuelSurchargePct As Decimal, ByVal strDriverGroup As String, ByVal strFOID As String, ByVal strPayType As String, ByVal decPayRate1 As Decimal, ByVal decPayRate2 As Decimal, ByVal decPerDiemRate As Decimal, ByVal decStopRate As Decimal, ByVal strComments As String, ByVal strUserName As String) As Integer
    ''' <summary>
    ''' Takes intEmployeeID ahead of intDriverID and drops the name, tax ID, birth, hire and release
    ''' dates, address and phones, leaving 25 parameters. It pairs with IEmployees.SaveEmployee,
    ''' whose bDeleteDriver flag refers to the same driver.
    ''' </summary>
    Function SaveDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEmployeeID As Integer, ByVal intDriverID As Integer, ByVal strDriverNumber As String, ByVal strDriversLicense As String, ByVal strDriverCode As String, ByVal strFuelCardNumber As String, ByVal intPhysicalExpDate As Integer, ByVal intDriversLicenseExpDate As Integer, ByVal blnActive As Boolean, ByVal blnInsured As Boolean, ByVal blnHazmat As Boolean, ByVal blnEscrowed As Boolean, ByVal decFuelSurchargePct As Decimal, ByVal strDriverGroup As String, ByVal strFOID As String, ByVal strPayType As String, ByVal decPayRate1 As Decimal, ByVal decPayRate2 As Decimal, ByVal decPerDiemRate As Decimal, ByVal decStopRate As Decimal, ByVal strComments As String, ByVal strUserName As String) As Integer
    Function DeleteDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Combines text criteria with a status ID and three Boolean switches for active only, physical
    ''' expired and insured.
    ''' </summary>
    Function FindDrivers(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strDriverNumber As String, ByVal strFirstName As String, ByVal strMiddleName As String, ByVal strLastName As String, ByVal strTaxIDNumber As String, ByVal strLocationState As String, ByVal intDriverStatusID As Integer, ByVal bActiveOnly As Boolean, ByVal bPhysicalExpired As Boolean, ByVal bInsured As Boolean) As DataSet
    Function GetDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer) As DataSet
    ''' <summary>
    ''' A String fourth argument selects this lookup by driver number over the Integer-ID form.
    ''' </summary>
    Function GetDriver(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strDriverNumber As String) As DataSet
    Function GetDriverEvent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverEventID As Integer) As DataSet
    ''' <summary>
    ''' The event date is an Integer and its time a String. The load, stop and location contact are
    ''' given as separate Integer IDs, and intNewDriverStatusID sits next to the free location
    ''' fields.
    ''' </summary>
    Function SaveDriverEvent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverEventID As Integer, ByVal intDriverID As Integer, ByVal intEventTypeID As Integer, ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal intLoadID As Integer, ByVal intLoadStopID As Integer, ByVal intLocationContactID As Integer, ByVal strLocationDescription As String, ByVal strLocationCity As String, ByVal strLocationState As String, ByVal strLocationZip As String, ByVal strLocationCountry As String, ByVal strComments As String, ByVal intNewDriverStatusID As Integer, ByVal strUserName As String) As Integer
    Function DeleteDriverEvent(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverEventID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' Filters by driver and event type, both Integer.
    ''' </summary>
    Function GetDriverEvents(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer, ByVal intEventTypeID As Integer) As DataSet
    ''' <summary>
    ''' Its one filter is a String strTrackingType.
    ''' </summary>
    Function GetFollowupDrivers(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTrackingType As String) As DataSet
    Function GetDriverStatuses(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    ''' <summary>
    ''' intMonths bounds how far back the history reaches.
    ''' </summary>
    Function GetDriverLoadHistory(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intDriverID As Integer, ByVal intMonths As Integer, ByVal strUserName As String) As DataSet
End Interface
