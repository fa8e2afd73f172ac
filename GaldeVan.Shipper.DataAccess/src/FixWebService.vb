''' <summary>
''' Adjusts every web request that the generated SOAP client proxy creates. Redirect, keep-alive and
''' pre-authentication settings come from app settings, with defaults when a key is missing or
''' empty. The request also gets an Accept-Language header taken from the current UI culture. A
''' process-wide certificate policy is set that accepts a server certificate only when no validation
''' problem is reported. MyNetworkCredential is a plain subclass of NetworkCredential; when the
''' client or proxy uses it, keep-alive stays off by default. MyExceptionManager publishes
''' exceptions through an exception-management library found by reflection at run time, and does
''' nothing if the library is absent.
''' </summary>
Public Class MyShipperService

    Inherits ShipperService.ShipperService

    ''' <summary>
    ''' One shared policy instance is reused for every request made by any proxy instance.
    ''' </summary>
    Private Shared _myCertificateValidation As MyCertificateValidation = New MyCertificateValidation
    Protected Overrides Function GetWebRequest(ByVal uri As Uri) As System.Net.WebRequest

        Dim request As Net.HttpWebRequest = CType(MyBase.GetWebRequest(uri), Net.HttpWebRequest)
        ' A missing key makes AppSettings return Nothing, which VB's string = treats as equal to
        ' String.Empty, so the default applies. A value that is not "True" or "False" makes
        ' Boolean.Parse throw.
        If System.Configuration.ConfigurationSettings.AppSettings("WebRequest.AllowAutoRedirects") = String.Empty Then
            request.AllowAutoRedirect = True
        Else
            request.AllowAutoRedirect = Boolean.Parse(System.Configuration.ConfigurationSettings.AppSettings("WebRequest.AllowAutoRedirects"))
        End If


        ' Default keep-alive is off, and is turned back on when the client or its proxy carries
        ' credentials of any type other than MyNetworkCredential.
        If System.Configuration.ConfigurationSettings.AppSettings("WebRequest.KeepAlive") = String.Empty Then
            request.KeepAlive = False
            Dim currentUri = New Uri(Url)
            If Not (Me.Credentials Is Nothing) AndAlso _
            Not (TypeOf Me.Credentials Is MyNetworkCredential) Then
                request.KeepAlive = True
            End If
            If Not (Me.Proxy Is Nothing) AndAlso Not (Me.Proxy.Credentials Is Nothing) AndAlso _
            Not (TypeOf Me.Proxy.Credentials Is MyNetworkCredential) Then
                request.KeepAlive = True
            End If
        Else

            request.KeepAlive = Boolean.Parse(System.Configuration.ConfigurationSettings.AppSettings("WebRequest.KeepAlive"))
        End If


        If System.Configuration.ConfigurationSettings.AppSettings("WebRequest.PreAuthenticate") = String.Empty Then
            request.PreAuthenticate = True
        Else

            request.PreAuthenticate = Boolean.Parse(System.Configuration.ConfigurationSettings.AppSettings("WebRequest.PreAuthenticate"))
        End If

        request.Headers.Add("Accept-Language", System.Globalization.CultureInfo.CurrentUICulture.Name)

        ' ServicePointManager.CertificatePolicy is global to the application domain, so this
        ' assignment affects every HTTPS request in the process, not only this proxy's.
        System.Net.ServicePointManager.CertificatePolicy = _myCertificateValidation

        Return request
    End Function
End Class
Public Class MyNetworkCredential

    Inherits Net.NetworkCredential

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal userName As String, ByVal password As String)
        MyBase.New(userName, password)
    End Sub

    Public Sub New(ByVal userName As String, ByVal password As String, ByVal domain As String)
        MyBase.New(userName, password, domain)
    End Sub

End Class
Public Class MyExceptionManager
    ''' <summary>
    ''' Each lookup step exits quietly when it finds nothing, and the empty Catch also swallows any
    ''' exception thrown by Publish itself, so callers never see a failure from this method.
    ''' </summary>
    Public Shared Sub Publish(ByVal ex As Exception)
        Try
            Dim tempAssembly As System.Reflection.Assembly
            tempAssembly = System.Reflection.Assembly.LoadWithPartialName("Microsoft.ApplicationBlocks.ExceptionManagement")
            If tempAssembly Is Nothing Then
                Exit Sub
            End If

            Dim tempExceptionMgrType As Type
            tempExceptionMgrType = tempAssembly.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
            If tempExceptionMgrType Is Nothing Then
                Exit Sub
            End If

            Dim tempPublishMethod As System.Reflection.MethodInfo
            tempPublishMethod = tempExceptionMgrType.GetMethod("Publish", New Type() {GetType(Exception)})
            If tempPublishMethod Is Nothing Then
                Exit Sub
            End If

            tempPublishMethod.Invoke(Nothing, New Object() {ex})
        Catch
        End Try
    End Sub
End Class
Public class MyCertificateValidation
    Implements Net.ICertificatePolicy
    Public Function CheckValidationResult(ByVal srvPoint As System.Net.ServicePoint, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal request As System.Net.WebRequest, ByVal problem As Integer) As Boolean Implements System.Net.ICertificatePolicy.CheckValidationResult
        ' Zero means the certificate chain validated without error; any nonzero problem code
        ' rejects the certificate.
        Return problem = 0
    End Function
End Class
