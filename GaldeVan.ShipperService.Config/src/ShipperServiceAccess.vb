Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Web.HttpContext
Imports System.Web.Services.Protocols

''' <summary>
''' Shared-method gateway to the Shipper Service web service. Each call builds a fresh proxy with
''' GetProxy and disposes it afterwards. SOAP faults pass through unchanged, while other failures
''' become an ApplicationException carrying only the message. Admin calls use a two-step token
''' exchange, and results are cached in the ASP.NET Cache or in shared fields.
''' </summary>
Public Class ShipperServiceAccess

    ''' <summary>
    ''' Cache keys for the drop shipper and username lists; DestroyDropShippers removes the drop
    ''' shipper entry to force a refetch.
    ''' </summary>
    Private Const DROPSHIPPERSKEY As String = "GaldeVan.ShipperService.Config.DropShippers"
    Private Const USERNAMESKEY As String = "GaldeVan.ShipperService.Config.Usernames"

    ' These must be cached locally. Invoking GetStoreInformation is
    ' expensive and Storefront like to be chatty. 
    Private Shared _serviceType As ServiceType = ServiceType.Unknown
    ''' <summary>
    ''' These fields are shared by every request in the application domain. An empty product name
    ''' means it has not been fetched yet. Unknown in _serviceType also means not resolved yet, so
    ''' an unrecognized product name is requested again on every call.
    ''' </summary>
    Private Shared _productName As String = String.Empty

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The store product behind the service, derived from its product name by GetServiceType. The
    ''' value is passed to Authentication.GetShipperServiceSerialNumber, whose result feeds both the
    ''' serviceAdmin password hash and the encryption key.
    ''' </summary>
    Public Enum ServiceType
        BVC2004
        BVC5
        StoreFront
        StoreFront7
        Unknown
    End Enum

    ''' <summary>
    ''' Selects the decryptor or the encryptor in GetTransform.
    ''' </summary>
    Private Enum EncryptionTransform
        Encrypt
        Decrypt
    End Enum


    ''' <summary>
    ''' The proxy's built-in Url contributes only its file name, which is placed in the requesting
    ''' page's directory with the page's scheme, host and port. Example: a page at
    ''' /admin/settings.aspx and a proxy Url ending in ShipperService.asmx give an address in /admin
    ''' ending in ShipperService.asmx. Requires a current request unless ShipperService.Url is set.
    ''' </summary>
    Private Shared Function GetProxy() As ShipperService.ShipperService
        Dim myService As New MyShipperService()

        ' The address set for this site (appSetting ShipperService.Url), else the service file
        ' beside this page, with the page's own scheme and port.
        Dim serviceUrl As String = System.Configuration.ConfigurationSettings.AppSettings("ShipperService.Url")
        If serviceUrl <> String.Empty Then
            myService.Url = serviceUrl
        Else
            Dim requestUri As New UriBuilder(Current.Request.Url)
            Dim serviceFileName As String = Path.GetFileName(myService.Url)
            Dim directoryName As String = Path.GetDirectoryName(requestUri.Path)
            requestUri.Path = Path.Combine(directoryName, serviceFileName)
            myService.Url = requestUri.Uri.ToString()
        End If
        ' Sends the Windows credentials of the identity the code runs under.
        myService.Credentials = System.Net.CredentialCache.DefaultCredentials
        Return myService
    End Function

    ''' <summary>
    ''' Writes the full exception text as a warning in the ASP.NET trace under the category
    ''' ShipperService. Does nothing when ex is Nothing or there is no current request.
    ''' </summary>
    Private Shared Sub TraceException(ByVal ex As Exception)

        If ex Is Nothing Then Return
        If Current Is Nothing Then Return

        Current.Trace.Warn("ShipperService", ex.ToString())

    End Sub

    ''' <summary>
    ''' Asks the service whether the username and password pair is valid. This call needs no token
    ''' exchange.
    ''' </summary>
    Public Shared Function Authorized(ByVal username As String, ByVal password As String) As Boolean

        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            proxy = GetProxy()
            Return proxy.Authorized(username, password)

        Catch ex As SoapException
            ' SOAP faults come from the service itself and are rethrown unchanged. Any other
            ' error, such as a network or proxy failure, is traced and replaced by an
            ' ApplicationException holding only its message, with no inner exception.
            Throw

        Catch ex As Exception
            TraceException(ex)
            Throw New ApplicationException(String.Format("Can not access Shipper Service. The reported error is '{0}'", ex.Message))

        Finally
            If Not proxy Is Nothing Then
                ' Disposing in Finally releases the proxy on success and on every exception path.
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Changes a password through the admin token exchange. Returns False without contacting the
    ''' service when no admin user is available.
    ''' </summary>
    Public Shared Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            If Not (AdminUser.GetAdminUser() Is Nothing) Then

                ' get service token for ADMIN to ShipperService
                Dim serviceToken As String = String.Empty
                proxy = GetProxy()
                proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                proxy.UsernameTokenValue.Username = "serviceAdmin"
                ' Step one: log in as serviceAdmin with a password hashed from the serial number
                ' for the current service type. Then send the encrypted request naming the admin
                ' user to obtain a service token. GetServiceType may itself call the service on
                ' first use.
                proxy.UsernameTokenValue.Password = Authentication.GetPasswordHash(Authentication.GetShipperServiceSerialNumber(ShipperServiceAccess.GetServiceType()), "saltPassword")
                serviceToken = proxy.GetServiceToken(GetEncryptedServiceRequest(AdminUser.GetAdminUser.UserName))

                ' now make call to get data
                proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                ' Step two: the same proxy switches to the admin user's own credentials and
                ' attaches the token as RequestToken. A new token is obtained for every call.
                proxy.UsernameTokenValue.Username = AdminUser.GetAdminUser.UserName
                proxy.UsernameTokenValue.Password = AdminUser.GetAdminUser.Password
                proxy.RequestTokenValue = New ShipperService.RequestToken()
                proxy.RequestTokenValue.Value = serviceToken

                Return proxy.ChangePassword(username, oldPassword, newPassword)

            Else
                Return False
            End If

        Catch ex As SoapException
            Throw

        Catch ex As Exception
            TraceException(ex)
            Throw New ApplicationException(String.Format("Can not access Shipper Service. The reported error is '{0}'", ex.Message))

        Finally
            If Not proxy Is Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Function


    ''' <summary>
    ''' Resolves the service type once per application domain and caches it. Cached calls still
    ''' create and dispose a proxy, but the service is only queried while the cached value is
    ''' Unknown.
    ''' </summary>
    Public Shared Function GetServiceType() As ServiceType

        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            proxy = GetProxy()
            If _serviceType = ServiceType.Unknown Then
                Dim productName As String = proxy.GetStoreInformation().ProductName
                ' Case-insensitive substring tests in this order, with "storefront 7" tested
                ' before "storefront 6". Example: a name containing "BVC 2004" in any case gives
                ' BVC2004, but "BVC 5" with a space matches none of the tests and stays Unknown.
                If productName.ToLower().IndexOf("storefront 7") > -1 Then
                    _serviceType = ServiceType.StoreFront7
                ElseIf productName.ToLower().IndexOf("storefront 6") > -1 Then
                    _serviceType = ServiceType.StoreFront
                ElseIf productName.ToLower().IndexOf("bvc 2004") > -1 Then
                    _serviceType = ServiceType.BVC2004
                ElseIf productName.ToLower().IndexOf("bvc5") > -1 Then
                    _serviceType = ServiceType.BVC5
                Else
                    _serviceType = ServiceType.Unknown
                End If
            End If
            Return _serviceType

        Catch ex As SoapException
            Throw

        Catch ex As Exception
            TraceException(ex)
            Throw New ApplicationException(String.Format("Can not access Shipper Service. The reported error is '{0}'", ex.Message))

        Finally
            If Not proxy Is Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Function


    ''' <summary>
    ''' Caches the raw product name separately from _serviceType, and an empty reply is fetched
    ''' again next time. There is no Catch here, so errors reach the caller unwrapped, unlike in the
    ''' other service calls.
    ''' </summary>
    Public Shared Function GetServiceProductName() As String
        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            If _productName = String.Empty Then
                proxy = GetProxy()
                _productName = proxy.GetStoreInformation().ProductName
            End If
            Return _productName

        Finally
            If Not proxy Is Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Drops the cached drop shipper list so the next GetDropShippers call asks the service. Any
    ''' error, such as having no current request, is ignored.
    ''' </summary>
    Public Shared Sub DestroyDropShippers()

        ' check cache for dropshippers
        Try
            Current.Cache.Remove(DROPSHIPPERSKEY)

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Returns the drop shipper list from the Cache. On a miss it fetches the list with the
    ''' two-step admin token exchange and caches it. With no admin user it returns Nothing and
    ''' caches nothing.
    ''' </summary>
    Public Shared Function GetDropShippers() As String()

        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            ' check cache for dropshippers
            Dim locations As String() = CType(Current.Cache(DROPSHIPPERSKEY), String())
            If locations Is Nothing Then

                ' we have cache miss - goto service
                If Not (AdminUser.GetAdminUser() Is Nothing) Then

                    ' get service token for ADMIN to ShipperService
                    Dim serviceToken As String = String.Empty
                    proxy = GetProxy()
                    proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                    proxy.UsernameTokenValue.Username = "serviceAdmin"
                    proxy.UsernameTokenValue.Password = Authentication.GetPasswordHash(Authentication.GetShipperServiceSerialNumber(ShipperServiceAccess.GetServiceType()), "saltPassword")
                    serviceToken = proxy.GetServiceToken(GetEncryptedServiceRequest(AdminUser.GetAdminUser.UserName))

                    ' now make call to get data
                    proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                    proxy.UsernameTokenValue.Username = AdminUser.GetAdminUser.UserName
                    proxy.UsernameTokenValue.Password = AdminUser.GetAdminUser.Password
                    proxy.RequestTokenValue = New ShipperService.RequestToken()
                    proxy.RequestTokenValue.Value = serviceToken
                    ' The cache entry expires five minutes after it is added, however often it is
                    ' read (absolute expiration, no sliding). Cache.Add keeps any entry a
                    ' concurrent request stored first.
                    locations = proxy.GetDropShippers()

                    ' store in cache for 5 minutes
                    Current.Cache.Add( _
                        DROPSHIPPERSKEY, _
                        locations, _
                        Nothing, _
                        DateTime.Now.Add(TimeSpan.FromMinutes(5)), _
                        Web.Caching.Cache.NoSlidingExpiration, _
                        Web.Caching.CacheItemPriority.Normal, _
                        Nothing)
                End If
            End If
            Return locations

        Catch ex As SoapException
            Throw

        Catch ex As Exception
            TraceException(ex)
            Throw New ApplicationException(String.Format("Can not access Shipper Service. The reported error is '{0}'", ex.Message))

        Finally
            If Not proxy Is Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Same flow as GetDropShippers, but under USERNAMESKEY. Nothing in this class removes that
    ''' entry, so a changed user list appears after at most five minutes.
    ''' </summary>
    Public Shared Function GetUserNames() As String()

        Dim proxy As ShipperService.ShipperService = Nothing

        Try
            ' check cache for usernames
            Dim usernames As String() = CType(Current.Cache(USERNAMESKEY), String())
            If usernames Is Nothing Then

                ' we have cache miss - goto service
                If Not (AdminUser.GetAdminUser() Is Nothing) Then

                    ' get service token for ADMIN to ShipperService
                    Dim serviceToken As String = String.Empty
                    proxy = GetProxy()
                    proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                    proxy.UsernameTokenValue.Username = "serviceAdmin"
                    proxy.UsernameTokenValue.Password = Authentication.GetPasswordHash(Authentication.GetShipperServiceSerialNumber(ShipperServiceAccess.GetServiceType()), "saltPassword")
                    serviceToken = proxy.GetServiceToken(GetEncryptedServiceRequest(AdminUser.GetAdminUser.UserName))

                    ' now make call to get data
                    proxy.UsernameTokenValue = New ShipperService.UsernameToken()
                    proxy.UsernameTokenValue.Username = AdminUser.GetAdminUser.UserName
                    proxy.UsernameTokenValue.Password = AdminUser.GetAdminUser.Password
                    proxy.RequestTokenValue = New ShipperService.RequestToken()
                    proxy.RequestTokenValue.Value = serviceToken
                    usernames = proxy.GetUsernames()

                    ' store in cache for 5 minutes
                    Current.Cache.Add( _
                        USERNAMESKEY, _
                        usernames, _
                        Nothing, _
                        DateTime.Now.Add(TimeSpan.FromMinutes(5)), _
                        Web.Caching.Cache.NoSlidingExpiration, _
                        Web.Caching.CacheItemPriority.Normal, _
                        Nothing)
                End If
            End If
            Return usernames

        Catch ex As SoapException
            Throw

        Catch ex As Exception
            TraceException(ex)
            Throw New ApplicationException(String.Format("Can not access Shipper Service. The reported error is '{0}'", ex.Message))

        Finally
            If Not proxy Is Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reverses Encrypt: Base64 text to bytes, through the 3DES decryptor keyed from the serial
    ''' number, then UTF-8 decoding. In VB, Nothing compares equal to String.Empty, so both raise
    ''' ArgumentNullException.
    ''' </summary>
    Private Shared Function Decrypt(ByVal value As String) As String

        Dim transform As ICryptoTransform = Nothing
        Dim memoryStream As MemoryStream = Nothing
        Dim cryptoStream As CryptoStream = Nothing

        Try
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If

            transform = GetTransform(ShipperServiceAccess.EncryptionTransform.Decrypt)
            memoryStream = New MemoryStream()
            cryptoStream = New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
            Dim data As Byte() = Convert.FromBase64String(value)
            cryptoStream.Write(data, 0, data.Length)
            ' FlushFinalBlock processes the last padded block; without it the output would lack
            ' its final bytes.
            cryptoStream.FlushFinalBlock()
            Return Encoding.UTF8.GetString(memoryStream.ToArray())

        Catch ex As CryptographicException
            ' Any cryptographic failure, such as a wrong key or bad padding, becomes a generic
            ' message with no inner exception. Malformed Base64 raises FormatException, which is
            ' not caught here.
            Throw New CryptographicException("Invalid input.")

        Finally
            If Not transform Is Nothing Then
                transform.Dispose()
            End If
            If Not memoryStream Is Nothing Then
                memoryStream.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs the UTF-8 bytes of value through the 3DES encryptor and returns Base64 text. Empty or
    ''' Nothing input is rejected, as in Decrypt.
    ''' </summary>
    Private Shared Function Encrypt(ByVal value As String) As String

        Dim transform As ICryptoTransform = Nothing
        Dim memoryStream As MemoryStream = Nothing
        Dim cryptoStream As CryptoStream = Nothing

        Try
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If

            transform = GetTransform(ShipperServiceAccess.EncryptionTransform.Encrypt)
            memoryStream = New MemoryStream()
            cryptoStream = New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
            Dim data As Byte() = Encoding.UTF8.GetBytes(value)
            cryptoStream.Write(data, 0, data.Length)
            cryptoStream.FlushFinalBlock()
            Return Convert.ToBase64String(memoryStream.ToArray())

        Catch ex As CryptographicException
            Throw New CryptographicException("Invalid input.")

        Finally
            If Not transform Is Nothing Then
                transform.Dispose()
            End If
            If Not memoryStream Is Nothing Then
                memoryStream.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Builds the XML request for username and encrypts it; the result is the argument to
    ''' GetServiceToken in the admin token exchange.
    ''' </summary>
    Private Shared Function GetEncryptedServiceRequest(ByVal username As String) As String
        If username = String.Empty Then
            Throw New ArgumentNullException("username")
        End If

        Return Encrypt(GetServiceRequest(username))
    End Function

    ''' <summary>
    ''' Decrypts a token with the same derived key and returns the text of /ServiceToken/Salt. If
    ''' the token lacks that element, SelectSingleNode returns Nothing and reading InnerText throws.
    ''' </summary>
    Private Shared Function GetSaltFromToken(ByVal token As String) As String
        Dim doc As New XmlDocument()
        doc.LoadXml(Decrypt(token))
        Return doc.SelectSingleNode("/ServiceToken/Salt").InnerText
    End Function

    ''' <summary>
    ''' Produces an XML declaration followed by ServiceRequest containing RequestTime and Username.
    ''' RequestTime is the UTC time in XmlConvert's round-trip form ending in Z. WriteString escapes
    ''' the username, so a&amp;b is stored as a&amp;amp;b.
    ''' </summary>
    Public Shared Function GetServiceRequest(ByVal username As String) As String
        Dim sw As StringWriter = Nothing
        Dim writer As XmlTextWriter = Nothing

        If username = String.Empty Then
            Throw New ArgumentNullException("username")
        End If

        Try
            ' Concept: Request with current timestamp and username in it
            ' and encrypt
            Dim sb As New StringBuilder()
            sw = New StringWriter(sb)
            writer = New XmlTextWriter(sw)
            writer.WriteStartDocument()
            writer.WriteStartElement("ServiceRequest")
            writer.WriteStartElement("RequestTime")
            writer.WriteString(XmlConvert.ToString(DateTime.UtcNow, XmlDateTimeSerializationMode.Utc))
            writer.WriteEndElement()
            writer.WriteStartElement("Username")
            writer.WriteString(username)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            ' Flushes before reading sb so all buffered output has reached the StringBuilder.
            writer.Flush()
            Return sb.ToString()

        Finally
            If Not writer Is Nothing Then
                writer.Close()
            End If
            If Not sw Is Nothing Then
                sw.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Derives both the 3DES key and the IV from a SHA-256 hash of the serial number for the
    ''' current service type. The 32 hash bytes split into a 24-byte key (bytes 0-23) and an 8-byte
    ''' IV (bytes 24-31), matching 3DES's key and block sizes. Encrypt and Decrypt agree only while
    ''' the service type and serial number stay the same.
    ''' </summary>
    Private Shared Function GetTransform(ByVal transform As EncryptionTransform) As ICryptoTransform

        Dim sha256 As SHA256Managed = Nothing
        Dim des As TripleDESCryptoServiceProvider = Nothing
        Dim rgbKey(23) As Byte
        Dim rgbIV(7) As Byte

        Try
            sha256 = New SHA256Managed()
            Dim hash As Byte() = sha256.ComputeHash(Encoding.UTF8.GetBytes(Authentication.GetShipperServiceSerialNumber(GetServiceType())))
            ' Guards the split: 24 + 8 = 32, the SHA-256 output length.
            If hash.Length <> rgbKey.Length + rgbIV.Length Then
                Throw New CryptographicException("Invalid hash.")
            End If
            For i As Integer = 0 To rgbKey.Length - 1
                rgbKey(i) = hash(i)
            Next
            For i As Integer = 0 To rgbIV.Length - 1
                rgbIV(i) = hash(i + rgbKey.Length)
            Next

            des = New TripleDESCryptoServiceProvider()
            ' The caller owns the returned transform and disposes it, as Encrypt and Decrypt do.
            ' The hash object and the provider are cleared in Finally, after the transform has
            ' been created.
            If transform = ShipperServiceAccess.EncryptionTransform.Decrypt Then
                Return des.CreateDecryptor(rgbKey, rgbIV)
            Else
                Return des.CreateEncryptor(rgbKey, rgbIV)
            End If

        Finally
            If Not sha256 Is Nothing Then
                sha256.Clear()
            End If
            If Not des Is Nothing Then
                des.Clear()
            End If
        End Try

    End Function
End Class
