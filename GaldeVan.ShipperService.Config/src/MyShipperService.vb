Imports System.Net
Imports System.Net.Sockets
Imports System.Web
Imports System.Web.Mail
Imports System.Configuration

Public Class MyShipperService
    Inherits ShipperService.ShipperService


    ''' <summary>
    ''' Builds each outgoing proxy request, applying app settings, the UI culture and the current
    ''' caller's credentials.
    ''' </summary>
    Protected Overrides Function GetWebRequest(ByVal uri As Uri) As WebRequest
        Dim Request As HttpWebRequest
        Request = CType(MyBase.GetWebRequest(uri), HttpWebRequest)
        ' In VB a missing key (Nothing) also equals String.Empty, so an absent setting falls back
        ' to the default here.
        If ConfigurationSettings.AppSettings("WebRequest.AllowAutoRedirects") = String.Empty Then
            Request.AllowAutoRedirect = True
        Else
            ' Boolean.Parse accepts only "true" or "false" in any case; any other value throws
            ' FormatException.
            Request.AllowAutoRedirect = Boolean.Parse(ConfigurationSettings.AppSettings("WebRequest.AllowAutoRedirects"))
        End If
        If ConfigurationSettings.AppSettings("WebRequest.KeepAlive") = String.Empty Then
            ' Unlike the other two settings, KeepAlive defaults to False.
            Request.KeepAlive = False
        Else
            Request.KeepAlive = Boolean.Parse(ConfigurationSettings.AppSettings("WebRequest.KeepAlive"))
        End If
        If ConfigurationSettings.AppSettings("WebRequest.PreAuthenticate") = String.Empty Then
            Request.PreAuthenticate = True
        Else
            Request.PreAuthenticate = Boolean.Parse(ConfigurationSettings.AppSettings("WebRequest.PreAuthenticate"))
        End If
        'send the language of the current UI culture
        Request.Headers.Add("Accept-Language", System.Globalization.CultureInfo.CurrentUICulture.Name)
        ' Relies on HttpContext.Current, so this must run inside an ASP.NET request or it throws
        ' NullReferenceException.
        If HttpContext.Current.Request.IsAuthenticated Then
            If HttpContext.Current.Request.Headers.Get("Authorization") <> String.Empty Then
                Request.Headers.Add("Authorization", HttpContext.Current.Request.Headers.Get("Authorization"))
            Else
                ' With no Authorization header to forward, the process's default credentials are
                ' sent instead.
                Request.Credentials = CredentialCache.DefaultCredentials
            End If
        End If
        ' CertificatePolicy is a process-wide static setting and is replaced on every request.
        ServicePointManager.CertificatePolicy = New MyCertificateValidation
        Return Request
    End Function


End Class
