Imports System.Net
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Used by ServiceInstance.AllowSelfSignedCertificates: only a certificate without problems is
''' accepted; one with problems (e.g. self signed) is refused.
''' </summary>
Public Class CertificatePolicy
    Implements ICertificatePolicy

    Public Function CheckValidationResult(srvPoint As ServicePoint, certificate As X509Certificate, request As WebRequest, certificateProblem As Integer) As Boolean Implements ICertificatePolicy.CheckValidationResult
        Return certificateProblem = 0
    End Function

End Class
