' Shared helpers that turn raw database or form values into display text and check simple input
' formats. Nz folds DBNull (and, in the one-argument form, Nothing) into a fallback;
' GetDateRangeString uses it to decide whether a time part is present, and gets its dates as
' integers converted by clsDataFunctions.ConvertIntegerToDate. FormatPhone reduces a phone number
' to its digits and can add dashes, and GetPhoneNumberPart cuts the area code, exchange or line
' number out of FormatPhone's digits-only output. The methods keep no state, so they can be called
' in any order.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace ClientObjects
Public Class clsStringFunctions

  ''' <summary>
  ''' NumbersOnly keeps just the digits; TenDigitWithDashes adds dashes only when exactly ten digits
  ''' remain, and otherwise gives the same result as NumbersOnly.
  ''' </summary>
  Public Enum PhoneNumberFormatType
    NumbersOnly = 1
    TenDigitWithDashes = 2
  End Enum

  ''' <summary>
  ''' Each part names a fixed slice of a ten-digit number: characters 0-2, 3-5 and 6-9.
  ''' </summary>
  Public Enum PhoneNumberPart
    AreaCode = 1
    Exchange = 2
    Number = 3
  End Enum

  '===================================================================
  ' This routine will return objAlt if objValue is Null, and will
  ' 	return objValue otherwise.
  '===================================================================
  Public Shared Function Nz(objValue As Object, objAlt As Object) As Object

    ' Only DBNull switches to objAlt; Nothing is passed back as Nothing, unlike the one-argument
    ' overload below.
    If IsDBNull(objValue) Then
      Nz = objAlt
    Else
      Nz = objValue
    End If

  End Function


  '===================================================================
  ' This routine will return "" if objValue is Null, and will
  ' 	otherwise return objValue.ToString
  '===================================================================
  Public Shared Function Nz(objValue As Object) As String
    ' A DBNull or Nothing becomes "", and any other value is returned through its ToString.
    If IsDBNull(objValue) OrElse objValue Is Nothing Then
      Nz = ""
    Else
      Nz = objValue.ToString
    End If

  End Function


  '===================================================================
  ' This structures the date range string according to the dates and
  ' 	times given.
  '===================================================================
  Public Shared Function GetDateRangeString(objStartDateInt As Object, _
    objStartTimeString As Object, _
    objEndDateInt As Object, _
    objEndTimeString As Object) As String

    ' A zero in either date integer means "no date" for the rest of the routine.
    Dim intStartDateInt As Integer
    Dim intEndDateInt As Integer

    Try
      ' A Nothing argument makes ToString throw, and DBNull or non-numeric text makes Parse throw;
      ' each is caught and read as 0, so bad input never escapes as an exception.
      intStartDateInt = Integer.Parse(objStartDateInt.ToString)
    Catch ex As Exception
      intStartDateInt = 0
    End Try

    Try
      intEndDateInt = Integer.Parse(objEndDateInt.ToString)
    Catch ex As Exception
      intEndDateInt = 0
    End Try

    ' With neither date present the result is empty, even if time strings were supplied.
    If (intStartDateInt = 0 And intEndDateInt = 0) Then
      GetDateRangeString = ""
      Exit Function
    End If

    ' With only an end date, the result is that date in the current culture's short date pattern,
    ' followed by the end time if one is given.
    If intStartDateInt = 0 Then
      GetDateRangeString = clsDataFunctions.ConvertIntegerToDate(intEndDateInt).ToShortDateString
      If Nz(objEndTimeString) <> "" Then
        GetDateRangeString = GetDateRangeString & " " & objEndTimeString.ToString
      End If
      Exit Function
    End If

    If intEndDateInt = 0 Then
      ' With only a start date, the end time is ignored and just the start date and start time
      ' appear.
      GetDateRangeString = clsDataFunctions.ConvertIntegerToDate(intStartDateInt).ToShortDateString
      If Nz(objStartTimeString) <> "" Then
        GetDateRangeString = GetDateRangeString & " " & objStartTimeString.ToString
      End If
      Exit Function

    Else
      ' Both dates present: the start date and optional start time always lead, and the branches
      ' below decide what follows the " - ".
      GetDateRangeString = clsDataFunctions.ConvertIntegerToDate(intStartDateInt).ToShortDateString
      If Nz(objStartTimeString) <> "" Then
        GetDateRangeString = GetDateRangeString & " " & objStartTimeString.ToString
      End If

      If intStartDateInt = intEndDateInt Then
        ' Same date.
        If Nz(objEndTimeString) <> "" And Nz(objEndTimeString) <> Nz(objStartTimeString) Then
          GetDateRangeString = GetDateRangeString & " - " & objEndTimeString.ToString
        End If
        Exit Function
      Else
        ' Different dates.
        GetDateRangeString = GetDateRangeString & " - " & clsDataFunctions.ConvertIntegerToDate(intEndDateInt).ToShortDateString
        If Nz(objEndTimeString) <> "" Then
          GetDateRangeString = GetDateRangeString & " " & objEndTimeString.ToString
        End If
        Exit Function
      End If

    End If

  End Function


  '===================================================================
  ' This structures the location string according to the given values
  ' 	for city, state, zip, and country.
  '===================================================================
  Public Shared Function GetLocationString(ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String) As String

    ' Every argument must be a non-Nothing string, since Trim is called on each one. Blank parts
    ' are skipped, and the separators depend on what is already present. For example,
    ' "Springfield", "IL", "62701", "US" gives "Springfield, IL 62701", and an empty city gives
    ' "IL 62701".
    GetLocationString = strCity.Trim

    If strState.Trim <> "" Then
      If GetLocationString = "" Then
        GetLocationString = strState.Trim
      Else
        GetLocationString = GetLocationString & ", " & strState.Trim
      End If
    End If

    If strZip.Trim <> "" Then
      If GetLocationString = "" Then
        GetLocationString = strZip.Trim
      Else
        GetLocationString = GetLocationString & " " & strZip.Trim
      End If
    End If

    ' "US" is left off unless it is the only value, so a lone country still shows. The comparison
    ' is case-sensitive, so "us" is printed.
    If strCountry.Trim <> "" AndAlso (strCountry.Trim <> "US" Or GetLocationString = "") Then
      If GetLocationString = "" Then
        GetLocationString = strCountry.Trim
      Else
        GetLocationString = GetLocationString & " " & strCountry.Trim
      End If
    End If

  End Function


  '===================================================================
  ' This checks whether the given string looks like an e-mail
  ' 	address.
  '===================================================================
  Public Shared Function IsValidEmail(ByVal strEmailAddress As String) As Boolean

    ' The whole text must be one address; blanks around it pass, as the ";" lists are checked
    ' piece by piece untrimmed ("a@x.com; b@x.com").
    Dim strRegEx As String = "^\s*\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*\s*$"

    IsValidEmail = Regex.IsMatch(strEmailAddress, strRegEx)

  End Function

  '===================================================================
  ' This converts a state or province abbreviation to its name
  '===================================================================
  Public Shared Function GetStateProvinceName(ByVal strAbbreviation As String) As String

    ' Matching is exact and case-sensitive with no trimming. It covers Canadian provinces and
    ' territories, US states and DC, and two codes each lead to Ontario and Québec.
    Select Case strAbbreviation
      Case "AB"
        GetStateProvinceName = "Alberta"
      Case "BC"
        GetStateProvinceName = "British Columbia"
      Case "MB"
        GetStateProvinceName = "Manitoba"
      Case "NB"
        GetStateProvinceName = "New Brunswick"
      Case "NL"
        GetStateProvinceName = "Newfoundland & Labrador"
      Case "NT"
        GetStateProvinceName = "Northwest Territories"
      Case "NS"
        GetStateProvinceName = "Nova Scotia"
      Case "NU"
        GetStateProvinceName = "Nunavut"
      Case "OT", "ON"
        GetStateProvinceName = "Ontario"
      Case "PE"
        GetStateProvinceName = "Prince Edward Island"
      Case "QU", "PQ"
        GetStateProvinceName = "Québec"
      Case "SK"
        GetStateProvinceName = "Saskatchewan"
      Case "YT"
        GetStateProvinceName = "Yukon"
      Case "AL"
        GetStateProvinceName = "Alabama"
      Case "AK"
        GetStateProvinceName = "Alaska"
      Case "AZ"
        GetStateProvinceName = "Arizona"
      Case "AR"
        GetStateProvinceName = "Arkansas"
      Case "CA"
        GetStateProvinceName = "California"
      Case "CO"
        GetStateProvinceName = "Colorado"
      Case "CT"
        GetStateProvinceName = "Connecticut"
      Case "DE"
        GetStateProvinceName = "Delaware"
      Case "DC"
        GetStateProvinceName = "District of Columbia"
      Case "FL"
        GetStateProvinceName = "Florida"
      Case "GA"
        GetStateProvinceName = "Georgia"
      Case "HI"
        GetStateProvinceName = "Hawaii"
      Case "ID"
        GetStateProvinceName = "Idaho"
      Case "IL"
        GetStateProvinceName = "Illinois"
      Case "IN"
        GetStateProvinceName = "Indiana"
      Case "IA"
        GetStateProvinceName = "Iowa"
      Case "KS"
        GetStateProvinceName = "Kansas"
      Case "KY"
        GetStateProvinceName = "Kentucky"
      Case "LA"
        GetStateProvinceName = "Louisiana"
      Case "ME"
        GetStateProvinceName = "Maine"
      Case "MD"
        GetStateProvinceName = "Maryland"
      Case "MA"
        GetStateProvinceName = "Massachusetts"
      Case "MI"
        GetStateProvinceName = "Michigan"
      Case "MN"
        GetStateProvinceName = "Minnesota"
      Case "MS"
        GetStateProvinceName = "Mississippi"
      Case "MO"
        GetStateProvinceName = "Missouri"
      Case "MT"
        GetStateProvinceName = "Montana"
      Case "NE"
        GetStateProvinceName = "Nebraska"
      Case "NV"
        GetStateProvinceName = "Nevada"
      Case "NH"
        GetStateProvinceName = "New Hampshire"
      Case "NJ"
        GetStateProvinceName = "New Jersey"
      Case "NM"
        GetStateProvinceName = "New Mexico"
      Case "NY"
        GetStateProvinceName = "New York"
      Case "NC"
        GetStateProvinceName = "North Carolina"
      Case "ND"
        GetStateProvinceName = "North Dakota"
      Case "OH"
        GetStateProvinceName = "Ohio"
      Case "OK"
        GetStateProvinceName = "Oklahoma"
      Case "OR"
        GetStateProvinceName = "Oregon"
      Case "PA"
        GetStateProvinceName = "Pennsylvania"
      Case "RI"
        GetStateProvinceName = "Rhode Island"
      Case "SC"
        GetStateProvinceName = "South Carolina"
      Case "SD"
        GetStateProvinceName = "South Dakota"
      Case "TN"
        GetStateProvinceName = "Tennessee"
      Case "TX"
        GetStateProvinceName = "Texas"
      Case "UT"
        GetStateProvinceName = "Utah"
      Case "VT"
        GetStateProvinceName = "Vermont"
      Case "VA"
        GetStateProvinceName = "Virginia"
      Case "WA"
        GetStateProvinceName = "Washington"
      Case "WV"
        GetStateProvinceName = "West Virginia"
      Case "WI"
        GetStateProvinceName = "Wisconsin"
      Case "WY"
        GetStateProvinceName = "Wyoming"
      Case Else
        ' An unknown code, including one in lower case or with blanks, is returned unchanged.
        GetStateProvinceName = strAbbreviation
    End Select

  End Function


  '===================================================================
  ' This routine reads a phone number and formats it according to the
  ' 	given FormatType.
  '===================================================================
  Public Shared Function FormatPhone(ByVal strPhone As String, ByVal typFormatType As PhoneNumberFormatType) As String

    Dim sb As New StringBuilder()
    Dim index_number As Integer
    Dim form_char As String

    Try
      ' Go through all characters.
      sb.Append("")
      Dim strUnformattedNumber As String
      ' Len of Nothing is 0, so a Nothing phone gives "" rather than an exception.
      If (Len(strPhone) = 0) Then
        strUnformattedNumber = ""
      Else
        ' Mid is 1-based, so the loop runs from the first to the last character. Every character
        ' that IsNumeric accepts is kept, which includes each digit, and punctuation such as "(",
        ' ")" and spaces is dropped.
        For index_number = 1 To Len(strPhone)
          ' Get the next character.
          form_char = Mid(strPhone, index_number, 1)

          ' If it's a number, save it.
          If IsNumeric(form_char) Then sb.Append(form_char)
        Next index_number
        strUnformattedNumber = sb.ToString
      End If

      ' Truncate the number if it is too long.
      If strUnformattedNumber.Length > 10 Then
        ' Only the first ten digits are kept, so "555-123-4567 x89" becomes "5551234567".
        strUnformattedNumber = strUnformattedNumber.Substring(0, 10)
      End If

      If typFormatType = PhoneNumberFormatType.TenDigitWithDashes Then
        ' Shorter results stay undashed even in this mode; "123-45" gives "12345".
        If Len(strUnformattedNumber) = 10 Then
          strUnformattedNumber = strUnformattedNumber.Substring(0, 3) & "-" & strUnformattedNumber.Substring(3, 3) & "-" & strUnformattedNumber.Substring(6, 4)
        End If
      End If

      Return strUnformattedNumber

    Catch ex As Exception
      Throw ex
    End Try

  End Function

  '===================================================================
  ' This routine reads a phone number and returns a requested part
  '===================================================================
  Public Shared Function GetPhoneNumberPart(ByVal strPhoneNumber As String, ByVal typPhoneNumberPart As PhoneNumberPart) As String

    Try

      ' The digits-only form has already been cut to at most ten digits, so any input with ten or
      ' more digits reaches the Select.
      Dim strNumberOnly As String = FormatPhone(strPhoneNumber, clsStringFunctions.PhoneNumberFormatType.NumbersOnly)
      If Len(strNumberOnly) = 10 Then
        ' "(555) 123-4567" gives "555" for AreaCode, "123" for Exchange and "4567" for Number.
        Select Case typPhoneNumberPart
          Case PhoneNumberPart.AreaCode
            Return strNumberOnly.Substring(0, 3)
          Case PhoneNumberPart.Exchange
            Return strNumberOnly.Substring(3, 3)
          Case PhoneNumberPart.Number
            Return strNumberOnly.Substring(6, 4)
          Case Else
            ' This exception is caught just below, so an unknown part value also yields "" and no
            ' exception reaches the caller.
            Throw New Exception("Unrecognized phone number part requested.")
        End Select
      Else
        Return ""
      End If

    Catch ex As Exception
      ' Callers cannot tell a short number, a bad part value or a failure in FormatPhone apart,
      ' since each one returns "".
      Return ""
    End Try

  End Function

End Class
End Namespace
