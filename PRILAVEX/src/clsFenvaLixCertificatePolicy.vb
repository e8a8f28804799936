' Supplies an ICertificatePolicy whose check accepts a server certificate exactly when the
' reported problem code is zero and rejects every nonzero code.
Imports System.Security.Cryptography.X509Certificates
Imports System.Net


Public Class clsFenvaLixCertificatePolicy
    Implements System.Net.ICertificatePolicy
    Public Overridable Function CheckValidationResult(ByVal srvPoint As ServicePoint, ByVal certificate As X509Certificate, ByVal request As WebRequest, ByVal certificateProblem As Integer) As Boolean Implements ICertificatePolicy.CheckValidationResult
        'Accept the certificate only when no problem was reported.
        Return certificateProblem = 0
    End Function
End Class
