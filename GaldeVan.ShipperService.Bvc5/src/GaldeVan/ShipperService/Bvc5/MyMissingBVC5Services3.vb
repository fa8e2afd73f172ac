' Extends the MissingBVC5Services3 web service proxy so each HTTP request follows redirects, opens
' a fresh connection and waits up to two minutes. It also installs a certificate check that
' accepts only server certificates with no validation errors.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

'This is an extension to the Discovery Deployment.
Namespace Global.GaldeVan.ShipperService.Bvc5
Public Class MyMissingBVC5Services3
    Inherits MissingBVC5Services3.Bvc5Service

    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        Dim request As HttpWebRequest = CType(MyBase.GetWebRequest(uri), HttpWebRequest)
        request.AllowAutoRedirect = True
        request.KeepAlive = False
        ' 120000 milliseconds is two minutes, shorter than the other proxy's five.
        request.Timeout = 120000
        ' The callback is set globally on ServicePointManager, so it governs all HTTPS connections
        ' in the process, not only this proxy's.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf MyCertificateValidation)
        Return request
    End Function

    Public Function MyCertificateValidation(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        'Accept only certificates that passed validation without errors.
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

End Class
End Namespace
