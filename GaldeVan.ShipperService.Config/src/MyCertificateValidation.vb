Imports System.Net
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Certificate policy for the calls the admin page makes to the service. A certificate is
''' accepted only when the framework found no problem with it.
''' </summary>
Public Class MyCertificateValidation
    Implements ICertificatePolicy

    Public Function CheckValidationResult(ByVal srvPoint As ServicePoint, ByVal certificate As X509Certificate, ByVal request As WebRequest, ByVal certificateProblem As Integer) As Boolean Implements ICertificatePolicy.CheckValidationResult
        Return certificateProblem = 0
    End Function
End Class
