Option Compare Text
Option Strict Off
Option Explicit On

Imports TFConnect.TFDALSQL

Public Class ctlTFPhoneNumber
    Inherits ctlTFTextBox

    Private mstrCountry As String
    Private mstrPhoneNumber As String
    Private mbModified As Boolean

    Public Property Country() As String
        Get
            Country = mstrCountry

        End Get
        Set(ByVal Value As String)
            mstrCountry = Value

            'Format the value according to the new mask type.
            Me.Text = FormatPhoneNumber(Me.Text, mstrCountry)
            ' Setting Text raises TextChanged, which sets the flag, so it is cleared afterwards.
            mbModified = False 'Reset this to false, since we just set the format as needed.

        End Set
    End Property

    Public Sub SetValue(ByVal strPhoneNumber As String, ByVal strCountry As String)

        mstrPhoneNumber = strPhoneNumber
        mstrCountry = strCountry

        ' The number is shown as given. It is formatted only on Leave or when Country is set.
        Me.Text = strPhoneNumber
        mbModified = False 'Reset this to false, since we just set the format as needed.

    End Sub

    Private Sub ctlTFPhoneNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter

        ' An empty field is prefilled with the user's default area code on entry. Leave clears it
        ' again if nothing was added.
        If Me.Text = "" AndAlso pobjUser.DefaultAreaCode <> "" Then
            Me.Text = pobjUser.DefaultAreaCode
        End If

        ' The prefill raises TextChanged, so the flag is reset here. Otherwise Leave would try to
        ' format the bare area code.
        mbModified = False 'Reset this to false, since we just set the format as needed.

    End Sub

    Private Sub ctlTFPhoneNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged

		'Set to modified if the text has been changed.
		mbModified = True

	End Sub

	Private Sub ctlTFPhoneNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave

        If Me.Text = pobjUser.DefaultAreaCode AndAlso pobjUser.DefaultAreaCode <> "" Then
            Me.Text = ""
            mbModified = False
        End If
		
        If (mbModified) Then
			'Format the value according to the new mask type.
            Me.Text = FormatPhoneNumber(Me.Text, mstrCountry)
            mbModified = False 'Reset this to false, since we just set the format as needed.
		End If

	End Sub

	Private Function GetPhoneNumberLength(ByVal strCountry As String) As Integer
		' The comparison ignores case. An empty or unknown country gets the US length of 10.
		Select Case UCase(strCountry)
            Case "AU"
                GetPhoneNumberLength = 10
            Case "CL"
                GetPhoneNumberLength = 9
            Case Else
                'United States
                GetPhoneNumberLength = 10
        End Select

    End Function

    Private Function ApplyPhoneNumberFormat(ByVal strValue As String, ByVal strCountry As String) As String

        Try
            ' Each character goes into an Object array so that String.Format takes it as its
            ' argument list. If the length is wrong, the input comes back unchanged.
            Dim objChar(Len(strValue) - 1) As Object
            Dim i As Integer
            For i = 0 To Len(strValue) - 1
                objChar(i) = strValue.Substring(i, 1)
            Next

            If objChar.Length <> GetPhoneNumberLength(strCountry) Then
                Throw New System.Exception("Phone number is not of the correct length for the specified country (" & strCountry & ").")
            End If

            Select Case UCase(strCountry)
                Case "AU"
                    ' For example, "0212345678" becomes "(02) 1234-5678".
                    ApplyPhoneNumberFormat = String.Format("({0}{1}) {2}{3}{4}{5}-{6}{7}{8}{9}", objChar)
                Case "CL"
                    ' For example, "912345678" becomes "91-2345678".
                    ApplyPhoneNumberFormat = String.Format("{0}{1}-{2}{3}{4}{5}{6}{7}{8}", objChar)
                Case Else
                    'United States
                    ApplyPhoneNumberFormat = String.Format("({0}{1}{2}) {3}{4}{5}-{6}{7}{8}{9}", objChar)
            End Select

        Catch Excep As System.Exception
            ApplyPhoneNumberFormat = strValue 'Return the original value
        End Try

    End Function

    Private Function FormatPhoneNumber(ByVal strPhoneNumber As String, ByVal strCountry As String) As String
        Dim cSepChars() As Char = {"("c, ")"c, "-"c, " "c}

        Dim strValue As String
        Dim iTotalDigits As Integer
        Dim strReturn As String
        Dim i As Integer

        Try
            If Len(strPhoneNumber) = 0 Then
                FormatPhoneNumber = strPhoneNumber
                Exit Function
            Else
                strValue = strPhoneNumber

            End If

            iTotalDigits = GetPhoneNumberLength(strCountry)

            strReturn = ""

            ' Loop through the mask and enter digits.
            For i = 0 To Len(strValue) - 1
                If IsNumeric(strValue.Substring(i, 1)) Then
                    strReturn = strReturn & strValue.Substring(i, 1)
                    If Len(strReturn) >= iTotalDigits Then
                        Exit For
                    End If
                Else
                    ' We've got a character that's not a valid number. Maybe it's a separator.
                    If strValue.Substring(i, 1).IndexOfAny(cSepChars) < 0 Then
                        ' We've got a character that is not valid in the number, so return the original.
                        Exit For
                    End If
                End If
            Next

            If Len(strReturn) = iTotalDigits Then 'Make sure there are the correct total number of digits.

                strReturn = ApplyPhoneNumberFormat(strReturn, strCountry)

                ' Return the formatted number with any remaining original characters
                FormatPhoneNumber = strReturn & strValue.Substring(i + 1)
            Else
                ' Not enough characters were entered in the number, so return the original.
                FormatPhoneNumber = strPhoneNumber
            End If

        Catch ex As Exception
            ' On any error the message is shown without stopping, and the unformatted input is
            ' returned.
            Call ShowErrorMsg(ex, False)
            FormatPhoneNumber = strPhoneNumber
        End Try

    End Function

End Class
