Option Compare Text
Option Strict Off
Option Explicit On

Imports TFConnect.TFDALSQL

Public Class ctlTFSSN
    Inherits ctlTFTextBox

    Private mstrCountry As String
    Private mstrSSN As String
    Private mbModified As Boolean

    Public Property Country() As String
        Get
            Country = mstrCountry

        End Get
        Set(ByVal Value As String)
            mstrCountry = Value

            'Format the value according to the new mask type.
            Me.Text = FormatSSN(Me.Text, mstrCountry)
            mbModified = False 'Reset this to false, since we just set the format as needed.

        End Set
    End Property

    Public Sub SetValue(ByVal strSSN As String, ByVal strCountry As String)

        mstrSSN = strSSN
        mstrCountry = strCountry

        ' Unlike the phone control, SetValue formats right away. Setting Text raises TextChanged,
        ' so the flag is cleared after it.
        Me.Text = FormatSSN(strSSN, strCountry)
        mbModified = False 'Reset this to false, since we just set the format as needed.

    End Sub

	Private Sub ctlTFSSN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
		
		'Set a modified flag to false to start with.
		mbModified = False
		
	End Sub
	
	Private Sub ctlTFSSN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
		
		'Set to modified if the text has been changed.
		mbModified = True
		
	End Sub
	
	Private Sub ctlTFSSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
		
		If (mbModified) Then
			'Format the value according to the new mask type.
            Me.Text = FormatSSN(Me.Text, mstrCountry)
            mbModified = False 'Reset this to false, since we just set the format as needed.
		End If
		
	End Sub
	
	Private Function GetSSNLength(ByVal strCountry As String) As Integer
		' Both countries need 9 digits. An empty or unknown country falls back to US, and the
		' comparison ignores case.
		Select Case UCase(strCountry)
            Case "CA"
                GetSSNLength = 9
            Case Else
                'United States
                GetSSNLength = 9
        End Select
		
	End Function
	
	Private Function ApplySSNFormat(ByVal strValue As String, ByVal strCountry As String) As String
		
        Try
            Dim objChar(Len(strValue) - 1) As Object
            Dim i As Integer
            For i = 0 To Len(strValue) - 1
                objChar(i) = strValue.Substring(i, 1)
            Next

            If objChar.Length <> GetSSNLength(strCountry) Then
                Throw New System.Exception("Tax ID # is not of the correct length for the specified country (" & strCountry & ").")
            End If

            Select Case UCase(strCountry)
                Case "CA"
                    ' For example, "123456789" becomes "123-456-789".
                    ApplySSNFormat = String.Format("{0}{1}{2}-{3}{4}{5}-{6}{7}{8}", objChar)
                Case Else
                    'United States
                    ApplySSNFormat = String.Format("{0}{1}{2}-{3}{4}-{5}{6}{7}{8}", objChar)
            End Select

        Catch Excep As System.Exception
            ApplySSNFormat = strValue 'Return the original value
        End Try

    End Function

    Private Function FormatSSN(ByVal strSSN As String, ByVal strCountry As String) As String
        Dim cSepChars() As Char = {"("c, ")"c, "-"c, " "c}

        Dim strValue As String
        Dim iTotalDigits As Integer
        Dim strReturn As String
        Dim i As Integer

        Try
            If Len(strSSN) = 0 Then
                FormatSSN = strSSN
                Exit Function
            Else
                strValue = strSSN

            End If

            iTotalDigits = GetSSNLength(strCountry)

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

                strReturn = ApplySSNFormat(strReturn, strCountry)

                ' Return the formatted number with any remaining original characters
                FormatSSN = strReturn & strValue.Substring(i + 1)
            Else
                ' Not enough characters were entered in the number, so return the original.
                FormatSSN = strSSN
            End If

        Catch ex As Exception
            ' The error is reported without stopping, and the original text is kept.
            Call ShowErrorMsg(ex, False)
            FormatSSN = strSSN
        End Try

    End Function

End Class
