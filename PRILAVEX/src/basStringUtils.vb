' Provides display wrappers for list items and small text helpers: digit extraction, padding, word
' capitalisation, file-size wording and date formatting. Each item class keeps the values it is
' given and builds its display text only inside ToString, so changing a property changes what the
' next ToString call returns. The helper functions share no state and can be called in any order.
' Option Compare Text makes every =, <> and Select Case string test in this module
' case-insensitive.
Option Compare Text

Module basStringUtils


    ''' <summary>
    ''' Holds a value, an ID and a description. The constructors leave ID at 0, the description at
    ''' "" and both display flags at True unless the caller passes them.
    ''' </summary>
    Class ComboItem
        Private mintID As Integer
        Private mstrValue As String
        Private mstrDescription As String
        Private mbDisplayDescription As Boolean
        Private mbDisplayValue As Boolean

        Public Property ID As Integer
            Get
                Return mintID
            End Get
            Set(value As Integer)
                mintID = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return mstrValue
            End Get

            Set(ByVal Value As String)
                mstrValue = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return mstrDescription
            End Get

            Set(ByVal Value As String)
                mstrDescription = Value
            End Set
        End Property

        Public Sub New(Value As String)
            mintID = 0
            mstrDescription = ""
            mstrValue = Value
            mbDisplayDescription = True
            mbDisplayValue = True
        End Sub

        Public Sub New(Value As String, ID As Integer)
            mintID = ID
            mstrValue = Value
            mstrDescription = ""
            mbDisplayDescription = True
            mbDisplayValue = True
        End Sub

        Public Sub New(Value As String, ID As Integer, Description As String)
            mintID = ID
            mstrValue = Value
            mstrDescription = Description
            mbDisplayDescription = True
            mbDisplayValue = True
        End Sub

        Public Sub New(Value As String, ID As Integer, Description As String, DisplayDescription As Boolean)
            mintID = ID
            mstrValue = Value
            mstrDescription = Description
            mbDisplayDescription = DisplayDescription
            mbDisplayValue = True
        End Sub

        Public Sub New(Value As String, ID As Integer, Description As String, DisplayDescription As Boolean, DisplayValue As Boolean)
            mintID = ID
            mstrValue = Value
            mstrDescription = Description
            mbDisplayDescription = DisplayDescription
            mbDisplayValue = DisplayValue
        End Sub

        ''' <summary>
        ''' A description that is Nothing compares equal to "" in VB, so it also falls back to the
        ''' value. With the value "01" and the description "Cash", the result is "01-Cash". With
        ''' DisplayValue False, the result is "Cash". With DisplayDescription False, the result is
        ''' "01".
        ''' </summary>
        Public Overrides Function ToString() As String
            If mbDisplayDescription = True Then
                If mstrDescription = "" Then
                    Return mstrValue
                End If
                If mstrValue <> "" Then
                    If mbDisplayValue = True Then
                        Return mstrValue & "-" & mstrDescription
                    Else
                        Return mstrDescription
                    End If
                Else
                    Return mstrDescription
                End If
            Else
                Return mstrValue
            End If
        End Function
    End Class

    ''' <summary>
    ''' Describes a rate base by ID, name, type and date. Only the name, date and type affect the
    ''' display text.
    ''' </summary>
    Class CzarComboItem
        Private mintCzarRateBaseID As Integer
        Private mstrRateBaseName As String
        Private mdatRateBaseDate As Date
        Private mstrRateBaseType As String

        Public Property CzarRateBaseID As Integer
            Get
                Return mintCzarRateBaseID
            End Get
            Set(value As Integer)
                mintCzarRateBaseID = value
            End Set
        End Property

        Public Property RateBaseName As String
            Get
                Return mstrRateBaseName
            End Get
            Set(value As String)
                mstrRateBaseName = value
            End Set
        End Property

        Public Property RateBaseType As String
            Get
                Return mstrRateBaseType
            End Get
            Set(value As String)
                mstrRateBaseType = value
            End Set
        End Property

        Public Property RateBaseDate As Date
            Get
                Return mdatRateBaseDate
            End Get
            Set(value As Date)
                mdatRateBaseDate = value
            End Set
        End Property

        Public Sub New(CzarRateBaseID As Integer, RateBaseName As String, RateBaseType As String, RateBaseDate As Date)
            mintCzarRateBaseID = CzarRateBaseID
            mstrRateBaseName = RateBaseName
            mdatRateBaseDate = RateBaseDate
            mstrRateBaseType = RateBaseType
        End Sub

        Public Overrides Function ToString() As String
            Dim strX As String

            strX = mstrRateBaseName
            ' An unset Date equals Nothing, which is the default Date value, so no date suffix is
            ' added. Otherwise the date is added in the current culture's short date form.
            If mdatRateBaseDate <> Nothing Then strX = strX & " (" & FormatDateTime(mdatRateBaseDate, DateFormat.ShortDate) & ")"
            ' Because of Option Compare Text, a type of "web" or "WEB" also adds the suffix. A
            ' dated Web base gives "Name (short date) (Real-time website access)".
            If mstrRateBaseType = "Web" Then strX = strX & " (Real-time website access)"
            Return strX

        End Function

    End Class


    ' returns a string with only numbers from the string that was passed as the parameter
    Public Function NumbersOnly(ByVal strText As String) As String
        Dim intLoop As Integer
        Dim stbText As New System.Text.StringBuilder

        Try
            stbText.Append("")
            ' Len returns 0 for Nothing as well as for "", so both inputs give "".
            If Len(strText) = 0 Then
                NumbersOnly = ""
                Exit Function
            End If

            For intLoop = 1 To Len(strText)
                ' Tests one character at a time, using 1-based Mid positions, so "A1B2" gives
                ' "12". If an exception occurs, the function returns Nothing after showing the
                ' message.
                If IsNumeric(Mid(strText, intLoop, 1)) = True Then
                    stbText.Append(Mid(strText, intLoop, 1))
                End If
            Next intLoop
            NumbersOnly = stbText.ToString

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try

    End Function

    Public Function PadString(ByVal objArg As Object, ByVal lngPadLength As Long, ByVal strPadChar As String,
       Optional ByVal bPadFromRight As Boolean = False) As String

        Try

            Dim strTemp As String
            ' The input is never truncated. A string already at or above lngPadLength comes back
            ' unchanged.
            strTemp = objArg.ToString
            If bPadFromRight Then
                ' Appends whole copies of strPadChar. A pad string of more than one character can
                ' therefore pass the target length. For example, "7" padded to 4 with "ab" gives
                ' "7abab".
                Do While Len(strTemp) < lngPadLength
                    strTemp = strTemp & strPadChar
                Loop
            Else
                Do While Len(strTemp) < lngPadLength
                    ' Left padding is the default. "7" padded to 3 with "0" gives "007", and with
                    ' bPadFromRight it gives "700".
                    strTemp = strPadChar & strTemp
                Loop
            End If
            PadString = strTemp

        Catch exc As Exception
            PadString = objArg.ToString
        End Try

    End Function

    Public Function ConvertToToggleCase(ByVal str As String) As String

        Try

            Dim i As Integer
            Dim strResults As String = ""
            ' Starts as True so that the first character is capitalised.
            Dim bPrevWasSpace As Boolean = True

            For i = 1 To Len(str)
                ' Only a space starts a new word. "hELLO mary-ANN" becomes "Hello Mary-ann",
                ' because the hyphen does not reset the flag. Runs of spaces are kept as they are.
                If Mid(str, i, 1) = " " Then
                    bPrevWasSpace = True
                    strResults = strResults & Mid(str, i, 1)
                Else
                    If bPrevWasSpace Then
                        strResults = strResults & UCase(Mid(str, i, 1))
                        bPrevWasSpace = False
                    Else
                        strResults = strResults & LCase(Mid(str, i, 1))
                    End If
                End If

            Next i

            Return strResults

        Catch exc As Exception
            ' If an error occurs, the input comes back unchanged.
            ConvertToToggleCase = str
            ShowErrorMsg(exc, False)
        End Try

    End Function

    Public Function FormatFileSize(ByVal lngFileSize As Long) As String

        ' Each threshold is the next power of 1024. The integer division \ truncates rather than
        ' rounds, so 1536 gives "1 KB" and 1048575 gives "1,023 KB" under a culture that groups
        ' digits with commas. Negative sizes fall into the bytes case.
        Select Case lngFileSize
            Case Is < 1024
                FormatFileSize = FormatNumber(lngFileSize, 0) & " bytes"
            Case Is < 1048576
                FormatFileSize = FormatNumber(lngFileSize \ 1024, 0) & " KB"
            Case Is < 1073741824
                FormatFileSize = FormatNumber(lngFileSize \ 1048576, 0) & " MB"
            Case Is < 1099511627776
                FormatFileSize = FormatNumber(lngFileSize \ 1073741824, 0) & " GB"
            Case Else
                FormatFileSize = FormatNumber(lngFileSize \ 1099511627776, 0) & " TB"
        End Select

    End Function

    Public Function FormatDate(ByVal datX As Date, ByVal strFormat As String)

        ' Under Option Compare Text, "MM/DD/YYYY" also selects the first case. Chr(48) is the
        ' character "0", used to zero-pad the month and day to two digits.
        Select Case strFormat
            Case "mm/dd/yyyy"
                FormatDate = datX.Month.ToString.PadLeft(2, Chr(48)) & "/" &
                    datX.Day.ToString.PadLeft(2, Chr(48)) & "/" &
                    datX.Year.ToString
            Case "yyyy-mm-dd"
                FormatDate = datX.Year.ToString & "-" &
                    datX.Month.ToString.PadLeft(2, Chr(48)) & "-" &
                    datX.Day.ToString.PadLeft(2, Chr(48))
            Case Else
                ' Any other text is used as a composite format string, so it must contain a
                ' placeholder such as "{0:d}". Otherwise the date does not appear in the result.
                FormatDate = String.Format(strFormat, datX)

        End Select

    End Function

End Module
