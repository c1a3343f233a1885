Imports System.Net
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Used by ServiceInstance.AllowSelfSignedCertificates: a certificate with problems (e.g. self
''' signed) is accepted for https requests only; other requests need a certificate without
''' problems.
''' </summary>
Public Class CertificatePolicy
    Implements ICertificatePolicy

    Public Function CheckValidationResult(srvPoint As ServicePoint, certificate As X509Certificate, request As WebRequest, certificateProblem As Integer) As Boolean Implements ICertificatePolicy.CheckValidationResult
        If certificateProblem = 0 Then Return True
        Return Not IsNothing(request) AndAlso Not IsNothing(request.RequestUri) AndAlso request.RequestUri.Scheme = Uri.UriSchemeHttps
    End Function

End Class
