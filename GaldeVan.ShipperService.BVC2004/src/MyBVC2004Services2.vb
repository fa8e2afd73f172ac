Imports GaldeVan.ShipperService.BVC2004.BVC2004Services2
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The store's WebServices2 proxy as BVC2004ServiceAccess uses it: follows redirects and opens a
''' new connection for each request (as the BVC5 adapter's MyBVC5Services3).
''' </summary>
Public Class MyBVC2004Services2
    Inherits BVC2004Services2.WebServices2

    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        Dim request As HttpWebRequest = CType(MyBase.GetWebRequest(uri), HttpWebRequest)
        request.AllowAutoRedirect = True
        request.KeepAlive = False
        ' 300000 ms is five minutes for each request.
        request.Timeout = 300000
        ' The callback is shared by the whole process.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf MyCertificateValidation)
        Return request
    End Function

    Public Function MyCertificateValidation(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        'Accept only certificates that passed validation without errors.
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

End Class
