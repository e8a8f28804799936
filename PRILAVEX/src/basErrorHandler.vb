''' <summary>
''' Every exception passed to ShowErrorMsg is first sent to the server's exception log through
''' LogException, which cuts message, source and stack trace to 500, 200 and 2000 characters and
''' ignores its own failures. SOAP faults are then shown with text from GetErrorMsgText: the
''' ExceptionMessage node of the fault detail, or else the message without its type prefix.
''' Serialization errors, and web errors other than certificate trust failures, count as connection
''' errors. These are either suppressed, returning DialogResult.None, or start a reconnect loop that
''' returns Yes once it succeeds. Anything else shows its plain message.
''' </summary>
Module basErrorHandler
    Public Function ShowErrorMsg(ByVal Exc As Exception, Optional ByVal bSuppressConnectionError As Boolean = False) As DialogResult
        Try
            Call basErrorHandler.LogException(plngSessionID, Exc)

            If TypeOf (Exc) Is System.Web.Services.Protocols.SoapException Then
                Return MessageBox.Show(basErrorHandler.GetErrorMsgText(Exc), pstrMsgBoxTitle, MessageBoxButtons.OK)
            End If

            If basErrorHandler.IsConnectionException(Exc) Then
                If bSuppressConnectionError Then
                    Exit Function
                End If

                If Not pobjRemotingHelper.ConnectUntilCancel(pRequestSettings, plngSessionID, pobjUser.UserName) Then
                    Return MessageBox.Show("Unable to connect to the Server. Either FenvaLix is unable to establish an Internet Connection or the Server is down.  Please check your Internet Connection or try again later. " & Exc.Message.ToString, pstrMsgBoxTitle, MessageBoxButtons.OK)
                End If
                Return DialogResult.Yes
            End If

            Return MessageBox.Show(Exc.Message, pstrMsgBoxTitle, MessageBoxButtons.OK)
        Catch ex As Exception
            Return MessageBox.Show("An exception occurred about which specific information could not be obtained.", pstrMsgBoxTitle, MessageBoxButtons.OK)
        End Try
    End Function

    Public Function GetErrorMsgText(ByVal Exc As Exception) As String
        Try
            Dim node As Xml.XmlNode

            If TypeOf (Exc) Is System.Web.Services.Protocols.SoapException Then
                node = DirectCast(Exc, System.Web.Services.Protocols.SoapException).Detail.SelectSingleNode("ExceptionMessage")
                If node Is Nothing Then
                    Return Exc.Message.Replace("System.Web.Services.Protocols.SoapException: ", "")
                Else
                    Return node.InnerText
                End If
            Else
                Return Exc.Message
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function GetErrorMessageByNumber(intErrorNumber As Integer) As String
        Select Case intErrorNumber

            Case 50001

                Return "This audit batch belongs to a payment batch group which has already been closed out. Continue?"

            Case Else

                Return ""

        End Select
    End Function

    Public Function IsConnectionException(ByVal Exc As Exception) As Boolean
        Dim blnIsConnectionException As Boolean = False

        If TypeOf (Exc) Is Runtime.Serialization.SerializationException Then
            blnIsConnectionException = True

        ElseIf TypeOf (Exc) Is System.Net.WebException Then

            If DirectCast(Exc, System.Net.WebException).Status = Net.WebExceptionStatus.TrustFailure Then
                Return False
            End If

            blnIsConnectionException = True

        End If

        Return blnIsConnectionException

    End Function

    Public Function GetConnectionExceptionMessage(ByVal Exc As Exception) As String
        If TypeOf (Exc) Is System.Net.WebException Then

            Dim objWebException As System.Net.WebException = DirectCast(Exc, System.Net.WebException)

            If objWebException.Status = Net.WebExceptionStatus.TrustFailure Then
                Return "Unable to connect to remote server: Trust Certificate could not be resolved."

            ElseIf objWebException.Status = Net.WebExceptionStatus.Timeout Then
                Return "Unable to connect to remote server due to a server timeout.  Server is currently busy.  Please try again later."
            Else
                Return "Unable to contact the remote server.  Either the remote server is not responding or FenvaLix is unable to connect to the Internet.  Please check your Internet Connection and try again."

            End If

        Else
            Return Exc.Message

        End If

    End Function

    Public Function LogException(ByVal lngSessionID As Long, ByVal Exc As Exception)

        Try

            Dim strSource As String = Exc.Source
            Dim strMessage As String = Exc.Message
            Dim strStackTrace As String = Exc.StackTrace

            If strMessage.Length > 500 Then
                strMessage = strMessage.Substring(0, 500)
            End If
            If strSource.Length > 200 Then
                strSource = strSource.Substring(0, 200)
            End If
            If strStackTrace.Length > 2000 Then
                strStackTrace = strStackTrace.Substring(0, 2000)
            End If

            Dim objSystemUtilities As BridaLin.ISystemUtilities = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

            objSystemUtilities.LogException(pRequestSettings, lngSessionID, strMessage, strSource, strStackTrace, pobjUser.UserName)

        Catch ex As Exception

            'Do Nothing.

        End Try

    End Function

End Module
