Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess.ShipperService
Imports System.Text
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Net
Imports System.Windows.Forms

Partial Public MustInherit Class WebServicesAgentBase

    Public Sub New()
    End Sub

#Region " Nested Classes "
    ''' <summary>
    ''' Bundles the store names and the dataset for one send/receive run; the instance owns the
    ''' dataset and releases it on Dispose.
    ''' </summary>
    Public Class SendReceiveWork
        Implements IDisposable

        Public Sub New(ByVal storenames() As String, ByVal source As ShipperDataset)
            _storenames = New StringCollection
            ' The constructor copies the names into a StringCollection, so later changes to the
            ' caller's array do not change this work item.
            _storenames.AddRange(storenames)
            _source = source
        End Sub

        Private _source As ShipperDataset
        Public ReadOnly Property Source() As ShipperDataset
            Get
                Return _source
            End Get
        End Property

        Private _storenames As StringCollection
        Public ReadOnly Property Storenames() As StringCollection
            Get
                Return _storenames
            End Get
        End Property

#Region " IDisposable Members "

        ''' <summary>
        ''' Disposes the dataset once and clears the field, so a second Dispose call does nothing
        ''' and Source returns Nothing afterwards.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not (_source Is Nothing) Then
                _source.Dispose()
                _source = Nothing
            End If
        End Sub

#End Region
    End Class

    ''' <summary>
    ''' Carries one store's name and the dataset of updates exchanged with it; Dispose releases
    ''' whatever dataset Updates holds at that moment.
    ''' </summary>
    Public Class SendReceiveStoreWork
        Implements IDisposable

        Public Sub New(ByVal storename As String, ByVal updates As ShipperDataset)
            _storename = storename
            _updates = updates
        End Sub

        Private _storename As String
        Public ReadOnly Property Storename() As String
            Get
                Return _storename
            End Get
        End Property

        Private _updates As ShipperDataset
        Public Property Updates() As ShipperDataset
            Get
                Return _updates
            End Get
            Set(ByVal Value As ShipperDataset)
                ' Replacing Updates does not dispose the dataset it held before; only the dataset
                ' present when Dispose runs is released.
                _updates = Value
            End Set
        End Property

#Region " IDisposable Members "

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not (_updates Is Nothing) Then
                _updates.Dispose()
                _updates = Nothing
            End If
        End Sub

#End Region
    End Class

    ''' <summary>
    ''' Passed to SendReceiveComplete handlers; the array argument is stored as the same reference,
    ''' so a handler that changes its elements changes the caller's array.
    ''' </summary>
    Public Class SendReceiveCompleteEventArgs
        Inherits EventArgs
        Public Sub New(ByVal storenames() As String, ByVal result As ShipperDataset)
            _result = result
            _storenames = storenames
        End Sub
        Private _result As ShipperDataset
        Public Property Result() As ShipperDataset
            Get
                Return _result
            End Get
            Set(ByVal value As ShipperDataset)
                _result = value
            End Set
        End Property
        Private _storenames() As String
        Public Property Storenames() As String()
            Get
                Return Me._storenames
            End Get
            Set(ByVal value As String())
                Me._storenames = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a failure for one store; HandleException builds Message as a summary sentence
    ''' followed by the bracketed exception detail.
    ''' </summary>
    Public Class SendReceiveErrorEventArgs
        Inherits EventArgs
        Public Sub New(ByVal storename As String, ByVal message As String)
            _message = message
            _storename = storename
        End Sub
        Private _message As String
        Public Property Message() As String
            Get
                Return _message
            End Get
            Set(ByVal value As String)
                ' Only this setter takes the lock on the instance; the getter and the other
                ' property do not.
                SyncLock Me
                    _message = value
                End SyncLock
            End Set
        End Property

        Private _storename As String
        Public Property StoreName() As String
            Get
                Return _storename
            End Get
            Set(ByVal value As String)
                _storename = value
            End Set
        End Property
    End Class

    Public Class SendReceiveProgressEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Percent is stored exactly as the caller passes it; no range is checked or clamped here.
        ''' </summary>
        Public Sub New(ByVal percent As Double, ByVal storename As String, ByVal updates As ShipperDataset)
            _percent = percent
            _storename = Storename
            _updates = updates
        End Sub
        Private _percent As Double
        Public Property Percent() As Double
            Get
                Return _percent
            End Get
            Set(ByVal value As Double)
                _percent = value
            End Set
        End Property

        Private _updates As ShipperDataset
        Public Property Updates() As ShipperDataset
            Get
                Return _updates
            End Get
            Set(ByVal Value As ShipperDataset)
                _updates = Value
            End Set
        End Property

        Private _storename As String
        Public Property StoreName() As String
            Get
                Return _storename
            End Get
            Set(ByVal value As String)
                _storename = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has no constructors of its own; HandleException turns it into the message that the stores
    ''' did not answer in time.
    ''' </summary>
    Public Class SendReceiveTimeoutException
        Inherits ApplicationException
    End Class

    ''' <summary>
    ''' Wraps a failure with a message and an optional inner exception; nothing shown here throws
    ''' it.
    ''' </summary>
    Public Class WebServiceVersionException
        Inherits ApplicationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class WebServiceException
        Inherits ApplicationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Protected so that only derived agents can raise or handle the per-store completion notice.
    ''' </summary>
    Protected Class SendReceiveStoreWorkCompleteEventArgs
        Inherits EventArgs

        Public Sub New(ByVal work As SendReceiveStoreWork)
            _work = work
        End Sub

        Private _work As SendReceiveStoreWork
        Public Property Work() As SendReceiveStoreWork
            Get
                Return _work
            End Get
            Set(ByVal Value As SendReceiveStoreWork)
                _work = Value
            End Set
        End Property
    End Class
#End Region


#Region " Events "
    Public Delegate Sub SendReceiveCompleteEventHandler(ByVal sender As Object, ByVal e As SendReceiveCompleteEventArgs)
    Public Delegate Sub SendReceiveErrorEventHandler(ByVal sender As Object, ByVal e As SendReceiveErrorEventArgs)
    Public Delegate Sub SendReceiveProgressEventHandler(ByVal sender As Object, ByVal e As SendReceiveProgressEventArgs)
    Public Delegate Sub SendReceiveStartedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Protected Delegate Sub SendReceiveStoreWorkCompleteEventHandler(ByVal sender As Object, ByVal e As SendReceiveStoreWorkCompleteEventArgs)

    Public Event SendReceiveError As SendReceiveErrorEventHandler
    Public Event SendReceiveStarted As SendReceiveStartedEventHandler
    Public Event SendReceiveProgress As SendReceiveProgressEventHandler
    ''' <summary>
    ''' Unlike the other events this one is Protected, so only derived agents can subscribe to
    ''' per-store completion.
    ''' </summary>
    Protected Event SendReceiveStoreWorkComplete As SendReceiveStoreWorkCompleteEventHandler
    Public Event SendReceiveComplete As SendReceiveCompleteEventHandler

    ''' <summary>
    ''' Every OnSendReceive method follows the same pattern: walk the invocation list and marshal
    ''' each handler whose target is a WinForms Control onto that control's UI thread, while other
    ''' handlers run synchronously on the calling thread.
    ''' </summary>
    Protected Sub OnSendReceiveComplete(ByVal storenames() As String, ByVal result As ShipperDataset)
        Try
            If Not SendReceiveCompleteEvent Is Nothing Then
                Dim e As New SendReceiveCompleteEventArgs(storenames, result)
                Dim handler As SendReceiveCompleteEventHandler
                ' Because the Try covers the whole loop, an exception from one handler stops the
                ' handlers after it from being called.
                For Each handler In SendReceiveCompleteEvent.GetInvocationList()
                    If TypeOf handler.Target Is Control Then
                        ' BeginInvoke queues the call and returns at once, so a UI handler may run
                        ' after this method has returned and after later events have been raised.
                        CType(handler.Target, Control).BeginInvoke(handler, New Object() {Me, e})
                    Else
                        handler(Me, e)
                    End If
                Next
            End If
        Catch ex As InvalidOperationException ' Thrown by BeginInvoke if the target has been disposed.

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The message built by HandleException reaches error handlers through here; UI handlers
    ''' receive it asynchronously on their own thread.
    ''' </summary>
    Protected Sub OnSendReceiveError(ByVal storename As String, ByVal message As String)
        Try
            If Not SendReceiveErrorEvent Is Nothing Then
                Dim e As New SendReceiveErrorEventArgs(storename, message)
                Dim handler As SendReceiveErrorEventHandler
                For Each handler In SendReceiveErrorEvent.GetInvocationList()
                    If TypeOf handler.Target Is Control Then
                        CType(handler.Target, Control).BeginInvoke(handler, New Object() {Me, e})
                    Else
                        handler(Me, e)
                    End If
                Next
            End If
        Catch ex As InvalidOperationException ' Thrown by BeginInvoke if the target has been disposed.

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delivers the progress value and the current store's updates dataset; UI handlers get the
    ''' same event args object later through BeginInvoke.
    ''' </summary>
    Protected Sub OnSendReceiveProgress(ByVal percent As Double, ByVal storename As String, ByVal updates As ShipperDataset)
        Try
            If Not SendReceiveProgressEvent Is Nothing Then
                Dim e As New SendReceiveProgressEventArgs(percent, storename, updates)
                Dim handler As SendReceiveProgressEventHandler
                For Each handler In SendReceiveProgressEvent.GetInvocationList()
                    If TypeOf handler.Target Is Control Then
                        CType(handler.Target, Control).BeginInvoke(handler, New Object() {Me, e})
                    Else
                        handler(Me, e)
                    End If
                Next
            End If
        Catch ex As InvalidOperationException ' Thrown by BeginInvoke if the target has been disposed.

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub
    Protected Sub OnSendReceiveStarted()
        Try
            If Not SendReceiveStartedEvent Is Nothing Then
                ' The shared EventArgs.Empty instance is passed because the started event carries
                ' no data.
                Dim e As EventArgs = EventArgs.Empty
                Dim handler As SendReceiveStartedEventHandler
                For Each handler In SendReceiveStartedEvent.GetInvocationList()
                    If TypeOf handler.Target Is Control Then
                        CType(handler.Target, Control).BeginInvoke(handler, New Object() {Me, e})
                    Else
                        handler(Me, e)
                    End If
                Next
            End If
        Catch ex As InvalidOperationException ' Thrown by BeginInvoke if the target has been disposed.

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other raisers there is no separate InvalidOperationException branch, so a
    ''' BeginInvoke on a disposed control is published as an error.
    ''' </summary>
    Protected Sub OnSendReceiveStoreWorkComplete(ByVal work As SendReceiveStoreWork)
        Try
            If Not SendReceiveStoreWorkCompleteEvent Is Nothing Then
                Dim e As New SendReceiveStoreWorkCompleteEventArgs(work)
                Dim handler As SendReceiveStoreWorkCompleteEventHandler
                For Each handler In SendReceiveStoreWorkCompleteEvent.GetInvocationList()
                    If TypeOf handler.Target Is Control Then
                        CType(handler.Target, Control).BeginInvoke(handler, New Object() {Me, e})
                    Else
                        handler(Me, e)
                    End If
                Next
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub
#End Region

#Region " Protected Methods "

    ''' <summary>
    ''' Checks that the service address answers over HTTP, using the same URL resolution and
    ''' credentials that real calls use; a failure surfaces as the exception thrown by GetResponse,
    ''' and a return means the server replied.
    ''' </summary>
    Protected Sub TestConnectivity(ByVal proxy As MyShipperService, ByVal basepath As String, ByVal credentials As ICredentials, ByVal httpProxyCredentials As ICredentials)
        Dim url As New Uri(GetProxyUrl(proxy, basepath))
        Dim request As HttpWebRequest = GetHttpWebRequest(url, credentials, httpProxyCredentials)
        ' Sets a 15000 ms limit, so an unreachable host fails after about 15 seconds instead of
        ' the default timeout.
        request.Timeout = 15000
        Dim response As WebResponse = Nothing
        Try
            response = request.GetResponse()
        Finally
            ' The response is closed whether or not it is read, so the keep-alive connection goes
            ' back to the pool.
            If Not response Is Nothing Then
                response.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a proxy with HTTP and proxy-server credentials but no service login or token; callers
    ''' add those headers themselves.
    ''' </summary>
    Protected Shared Function GetProxy(ByVal basepath As String, ByVal credentials As ICredentials, ByVal httpProxyCredentials As ICredentials) As ShipperService.ShipperService
        Dim p As New MyShipperService()
        ' Takes the system default proxy server and gives it its own credentials, separate from
        ' the credentials sent to the web server.
        p.Proxy = System.Net.WebProxy.GetDefaultProxy()
        p.Credentials = credentials
        p.Proxy.Credentials = httpProxyCredentials
        ' The URL is resolved from the proxy's built-in Url, so Url must already hold its default
        ' value when GetProxyUrl reads it.
        p.Url = GetProxyUrl(p, basepath)
        Return p
    End Function

    Protected Shared Function GetProxy(ByVal basepath As String, ByVal credentials As ICredentials, ByVal httpProxyCredentials As ICredentials, ByVal serialNumber As String, ByVal serviceUsername As String, ByVal servicePassword As String) As ShipperService.ShipperService
        ' Get service token.
        Dim serviceToken As String = GetServiceToken(basepath, credentials, httpProxyCredentials, serialNumber, serviceUsername)
        ' The token is fetched before the proxy is built, so a failing token request throws before
        ' any proxy object exists.
        Dim p As New MyShipperService()
        p.Proxy = System.Net.WebProxy.GetDefaultProxy()
        p.Credentials = credentials
        p.Proxy.Credentials = httpProxyCredentials
        p.Url = GetProxyUrl(p, basepath)

        ' Each call sends two headers: the service user's name and password, and the token
        ' returned by GetServiceToken.
        p.UsernameTokenValue = New UsernameToken
        p.UsernameTokenValue.Username = serviceUsername
        p.UsernameTokenValue.Password = servicePassword
        p.RequestTokenValue = New RequestToken
        p.RequestTokenValue.Value = serviceToken
        Return p
    End Function

    ''' <summary>
    ''' A proxy for a configured store: its service path and HTTP credentials, the service login
    ''' and a service token obtained with the store's serial number.
    ''' </summary>
    Protected Shared Function GetProxy(ByVal storename As String) As ShipperService.ShipperService
        ' A missing store throws at once, before any network call is made.
        Dim config As StoreConfig = ShipperConfiguration.Instance.Stores(storename)
        If config Is Nothing Then
            Throw New ApplicationException(String.Format("Can not get the configuration for store '{0}'", storename))
        End If
        Dim serviceToken As String = GetServiceToken(storename, config.ServiceUsername)
        Dim credentials As ICredentials = Nothing
        Dim httpProxyCredentials As ICredentials = Nothing
        ' Precedence is: default Windows credentials if requested, else a named credential if a
        ' user name is set, else Nothing for anonymous access; proxy-server credentials follow the
        ' same rule.
        If config.HttpUseCredentials Then
            credentials = Net.CredentialCache.DefaultCredentials
        ElseIf config.HttpUsername <> String.Empty Then
            credentials = New MyNetworkCredential(config.HttpUsername, config.HttpPassword)
        End If
        If config.HttpProxyUseCredentials Then
            httpProxyCredentials = Net.CredentialCache.DefaultCredentials
        ElseIf config.HttpProxyUsername <> String.Empty Then
            httpProxyCredentials = New MyNetworkCredential(config.HttpProxyUsername, config.HttpProxyPassword)
        End If

        ' Reuses the basic overload for the URL and credentials, then adds the same two headers as
        ' the serial-number overload.
        Dim p As ShipperService.ShipperService = GetProxy(config.ServicePath, credentials, httpProxyCredentials)
        p.UsernameTokenValue = New UsernameToken
        p.UsernameTokenValue.Username = config.ServiceUsername
        p.UsernameTokenValue.Password = config.ServicePassword
        p.RequestTokenValue = New RequestToken
        p.RequestTokenValue.Value = serviceToken
        Return p
    End Function

    ''' <summary>
    ''' Resolves the service URL: an empty base path keeps the proxy's built-in URL, otherwise the
    ''' built-in file name is placed under the base path.
    ''' </summary>
    Private Shared Function GetProxyUrl(ByVal proxy As MyShipperService, ByVal basepath As String) As String
        ' Treat proxy.Url as absolute unless path override was specified.
        If basepath = String.Empty Then
            Return proxy.Url
        End If
        ' Grab file name from proxy.Url and combine with specified path.
        Dim filename As String = System.IO.Path.GetFileName(proxy.Url)
        ' For example, a base path whose path part is /shipper/ combined with a built-in URL
        ' ending in Service.asmx gives /shipper/Service.asmx, with scheme, host and port taken
        ' from the base path.
        Dim builder As New UriBuilder(basepath)
        builder.Path = System.IO.Path.Combine(builder.Path, filename)
        Return builder.Uri.ToString()
    End Function

    ''' <summary>
    ''' Works out which web user and service user to name in the error message from the store's
    ''' configuration, then reports through the four-argument overload.
    ''' </summary>
    Protected Sub HandleException(ByVal thrown As Exception, ByVal storename As String)
        Dim sc As StoreConfig
        Dim useridentity As String
        Dim serviceusername As String
        Try
            sc = ShipperConfiguration.Instance.Stores(storename)
            If Not sc Is Nothing Then
                ' Mirrors the credential precedence in GetProxy: default credentials mean the
                ' logged-on Windows user, and an empty HTTP user name means anonymous access.
                If sc.HttpUseCredentials Then
                    useridentity = System.Environment.UserName
                ElseIf sc.HttpUsername = String.Empty Then
                    useridentity = "anonymous"
                Else
                    useridentity = sc.HttpUsername
                End If
                If sc.ServiceUsername = String.Empty Then
                    serviceusername = "anonymous"
                Else
                    serviceusername = sc.ServiceUsername
                End If
            Else
                useridentity = "unknown"
                serviceusername = "unknown"
            End If
        Catch
            ' Any failure while reading the configuration still lets the error be reported, with
            ' both identities shown as unknown.
            useridentity = "unknown"
            serviceusername = "unknown"
        End Try
        HandleException(thrown, storename, useridentity, serviceusername)
    End Sub

    ''' <summary>
    ''' Used when only a URL and credentials are known; the URL is passed on in the store name
    ''' position, so the message names the address instead of a store.
    ''' </summary>
    Protected Sub HandleException(ByVal thrown As Exception, ByVal url As String, ByVal credentials As ICredentials, ByVal serviceUsername As String)
        If credentials Is Nothing Then
            HandleException(thrown, url, "anonymous user", serviceUsername)
        ElseIf CType(credentials, NetworkCredential).UserName = String.Empty Then
            HandleException(thrown, url, System.Environment.UserName, serviceUsername)
        Else
            HandleException(thrown, url, CType(credentials, NetworkCredential).UserName, serviceUsername)
        End If
    End Sub

    ''' <summary>
    ''' Reports a failed call on the store (or service address) as a SendReceiveError, naming the
    ''' web user and service user it was made for, and publishes the exception.
    ''' </summary>
    Protected Sub HandleException(ByVal thrown As Exception, ByVal storename As String, ByVal userIdentity As String, ByVal serviceUsername As String)
        ' The exception is always published first, whichever message is chosen afterwards.
        MyExceptionManager.Publish(thrown)
        Dim message As String
        Dim response As HttpWebResponse = Nothing
        ' The HTTP response is only available when the failure is a WebException carrying an HTTP
        ' reply; otherwise response stays Nothing.
        If TypeOf thrown Is WebException Then
            response = TryCast(CType(thrown, WebException).Response, HttpWebResponse)
        End If
        ' Order matters: the timeout and 401/403 checks come first, and SoapHeaderException is
        ' tested before SoapException because it derives from it and would otherwise get the
        ' generic SOAP message.
        If TypeOf thrown Is SendReceiveTimeoutException Then
            message = "The stores did not answer in time."
        ElseIf Not response Is Nothing AndAlso (response.StatusCode = HttpStatusCode.Unauthorized OrElse response.StatusCode = HttpStatusCode.Forbidden) Then
            ' Only a 401 or 403 reply produces the access-refused text; other HTTP errors fall
            ' through to the SOAP or unreachable messages.
            message = String.Format("The web server of '{0}' refused access to {1}.", storename, userIdentity)
        ElseIf TypeOf thrown Is System.Web.Services.Protocols.SoapHeaderException Then
            message = String.Format("The Shipper Service of '{0}' did not accept the service user {1}.", storename, serviceUsername)
        ElseIf TypeOf thrown Is System.Web.Services.Protocols.SoapException Then
            message = String.Format("The Shipper Service of '{0}' reported an error.", storename)
        ElseIf TypeOf thrown Is WebException Then
            message = String.Format("The Shipper Service of '{0}' can not be reached.", storename)
        Else
            message = String.Format("The exchange with '{0}' failed.", storename)
        End If
        ' Only one level of inner exception is added; deeper causes are not included.
        Dim detail As String = thrown.Message
        If Not thrown.InnerException Is Nothing Then
            detail &= " " & thrown.InnerException.Message
        End If
        ' For example, an unreachable store gives its sentence, two line breaks, and then the
        ' detail in square brackets.
        OnSendReceiveError(storename, message & FormatErrorMessage(detail))
    End Sub

    ''' <summary>
    ''' Reverses Encrypt: Base64 text is decoded, run through a Triple DES decryptor keyed from the
    ''' password, and read back as UTF-8.
    ''' </summary>
    Private Shared Function Decrypt(ByVal value As String, ByVal password As String) As String
        Dim transform As ICryptoTransform = Nothing
        Dim memstream As MemoryStream = Nothing
        Try
            ' An empty or Nothing value is rejected with ArgumentNullException before any key is
            ' derived.
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If
            transform = GetTransform(EncryptionTransform.Decrypt, password)
            memstream = New MemoryStream
            Dim csstream As New CryptoStream(memstream, transform, CryptoStreamMode.Write)
            Dim bytes() As Byte = Convert.FromBase64String(value)
            csstream.Write(bytes, 0, bytes.Length)
            ' FlushFinalBlock processes the last block and checks its padding, so a wrong password
            ' or damaged input usually fails here.
            csstream.FlushFinalBlock()
            Return System.Text.Encoding.UTF8.GetString(memstream.ToArray)
        Catch ex As CryptographicException
            ' Every cryptographic failure is replaced by a generic message, and the original
            ' exception is not kept as the inner exception.
            Throw New CryptographicException("Invalid input.")
        Finally
            If Not transform Is Nothing Then
                transform.Dispose()
            End If
            If Not memstream Is Nothing Then
                memstream.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Encrypts UTF-8 text with a Triple DES key and IV derived from the password and returns
    ''' Base64, so the result can travel in XML or SOAP text.
    ''' </summary>
    Private Shared Function Encrypt(ByVal value As String, ByVal password As String) As String
        Dim transform As ICryptoTransform = Nothing
        Dim memstream As MemoryStream = Nothing
        Try
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If
            transform = GetTransform(EncryptionTransform.Encrypt, password)
            memstream = New MemoryStream
            Dim csstream As New CryptoStream(memstream, transform, CryptoStreamMode.Write)
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(value)
            csstream.Write(bytes, 0, bytes.Length)
            csstream.FlushFinalBlock()
            ' The memory stream is read only after FlushFinalBlock, so the padded final block is
            ' part of the output.
            Return Convert.ToBase64String(memstream.ToArray)
        Catch ex As CryptographicException
            Throw New CryptographicException("Invalid input.")
        Finally
            If Not transform Is Nothing Then transform.Dispose()
            If Not memstream Is Nothing Then memstream.Close()
        End Try
    End Function

    ''' <summary>
    ''' Places the detail on its own line after a blank line, wrapped in square brackets.
    ''' </summary>
    Private Shared Function FormatErrorMessage(ByVal message As String) As String
        Return String.Format("{0}{0}[{1}]", Environment.NewLine, message)
    End Function

    ''' <summary>
    ''' Produces the request text that GetServiceToken sends: the service-request XML for the user,
    ''' encrypted with the given password.
    ''' </summary>
    Private Shared Function GetEncryptedServiceRequest(ByVal username As String, ByVal password As String) As String
        Dim request As String = GetServiceRequest(username)
        Dim encryptedRequest As String = Encrypt(request, password)
        Return encryptedRequest
    End Function

    ''' <summary>
    ''' Builds a plain HTTP request with the same credentials and default proxy setup as the SOAP
    ''' proxies, so TestConnectivity checks the same path.
    ''' </summary>
    Private Function GetHttpWebRequest(ByVal url As Uri, ByVal credentials As ICredentials, ByVal httpProxyCredentials As ICredentials) As HttpWebRequest
        Dim request As HttpWebRequest = WebRequest.Create(url)
        request.AllowAutoRedirect = True
        request.Credentials = credentials
        request.KeepAlive = True
        ' PreAuthenticate lets later requests to the same URI send credentials without first
        ' waiting for a 401 challenge.
        request.PreAuthenticate = True
        request.Proxy = System.Net.WebProxy.GetDefaultProxy()
        request.Proxy.Credentials = httpProxyCredentials
        Return request
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text with MD5 and returns the 16-byte digest as a 24-character
    ''' Base64 string.
    ''' </summary>
    Private Shared Function GetPasswordHash(ByVal password As String) As String
        Dim algorithm As New System.Text.UTF8Encoding
        Dim provider As New MD5CryptoServiceProvider
        Dim bytes() As Byte = provider.ComputeHash(algorithm.GetBytes(password))
        Return Convert.ToBase64String(bytes, 0, bytes.Length)
    End Function
    ''' <summary>
    ''' Places the first argument in front of the second before hashing, so the order of the
    ''' arguments changes the result.
    ''' </summary>
    Private Shared Function GetPasswordHash(ByVal salt As String, ByVal password As String) As String
        Return GetPasswordHash(salt & password)
    End Function

    ''' <summary>
    ''' Decrypts the token with the password, parses it as XML and returns the text of the Salt
    ''' element under the ServiceToken root; if that element is missing, node is Nothing and reading
    ''' InnerText throws.
    ''' </summary>
    Private Shared Function GetSaltFromToken(ByVal token As String, ByVal password As String) As String
        Dim doc As New XmlDocument
        ' With no resolver the parser does not fetch external DTDs or entities named in the
        ' decrypted text.
        doc.XmlResolver = Nothing
        doc.LoadXml(Decrypt(token, password))
        Dim node As XmlNode = doc.SelectSingleNode("/ServiceToken/Salt")
        Return node.InnerText
    End Function

    ''' <summary>
    ''' Writes a small XML document holding the current UTC time and the user name; Encrypt then
    ''' encrypts it for GetServiceToken.
    ''' </summary>
    Private Shared Function GetServiceRequest(ByVal username As String) As String
        Dim stringbuilder As New StringBuilder
        Dim stringwriter As StringWriter = Nothing
        Dim xmltextwriter As XmlTextWriter = Nothing
        Try
            stringwriter = New StringWriter(stringbuilder)
            xmltextwriter = New XmlTextWriter(stringwriter)
            xmltextwriter.WriteStartDocument()
            xmltextwriter.WriteStartElement("ServiceRequest")
            xmltextwriter.WriteStartElement("RequestTime")
            ' The time is written in UTC XML format, so the request does not depend on the
            ' client's time zone.
            xmltextwriter.WriteString(XmlConvert.ToString(System.DateTime.UtcNow, XmlDateTimeSerializationMode.Utc))
            xmltextwriter.WriteEndElement()
            xmltextwriter.WriteStartElement("Username")
            xmltextwriter.WriteString(username)
            xmltextwriter.WriteEndElement()
            xmltextwriter.WriteEndElement()
            xmltextwriter.WriteEndDocument()
            xmltextwriter.Flush()
            ' The text is read after Flush so the writer's buffered output is complete; because
            ' the target is a StringWriter, the declaration names UTF-16.
            Return stringbuilder.ToString
        Finally
            If Not xmltextwriter Is Nothing Then
                xmltextwriter.Close()
            End If
            If Not stringwriter Is Nothing Then
                stringwriter.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Requests a service token by logging on with a fixed service account whose password hash is
    ''' built from the fourth argument, and sending the request encrypted with that same value; the
    ''' serial-number GetProxy overload passes the serial number here.
    ''' </summary>
    Private Shared Function GetServiceToken(ByVal basepath As String, ByVal credentials As ICredentials, ByVal httpProxyCredentials As ICredentials, ByVal servicePassword As String, ByVal username As String) As String
        Dim svc As New MyShipperService()
        svc.Proxy = System.Net.WebProxy.GetDefaultProxy()
        svc.Credentials = credentials
        svc.Proxy.Credentials = httpProxyCredentials
        svc.Url = GetProxyUrl(svc, basepath)
        svc.UsernameTokenValue = New UsernameToken
        svc.UsernameTokenValue.Username = "serviceAdmin"
        ' The header password is the MD5 hash of the fourth argument followed by a fixed literal,
        ' so the service must compute the same hash from the same value.
        svc.UsernameTokenValue.Password = GetPasswordHash(servicePassword, "saltPassword")
        ' The same value is used as the encryption password, so the service can decrypt the
        ' request only if it holds that value too.
        Dim encryptedRequest As String = GetEncryptedServiceRequest(username, servicePassword)
        Return svc.GetServiceToken(encryptedRequest)
    End Function

    ''' <summary>
    ''' Store-based version of the token request: it reads the store's configuration and uses its
    ''' serial number both for the header hash and as the encryption password.
    ''' </summary>
    Private Shared Function GetServiceToken(ByVal storename As String, ByVal username As String) As String
        Dim svc As MyShipperService
        Dim credentials As ICredentials = Nothing
        Dim httpProxyCredentials As ICredentials = Nothing
        Try
            Dim config As StoreConfig = ShipperConfiguration.Instance.Stores(storename)

            ' If the store is not configured, config is Nothing and this line throws; the Catch
            ' below reports it like any other failure.
            Dim serialNumber As String = config.ServiceSerialNumber
            ' Build credentials and initialize proxy.
            If config.HttpUseCredentials Then
                credentials = Net.CredentialCache.DefaultCredentials
            ElseIf config.HttpUsername <> String.Empty Then
                credentials = New MyNetworkCredential(config.HttpUsername, config.HttpPassword)
            End If

            If config.HttpProxyUseCredentials Then
                httpProxyCredentials = Net.CredentialCache.DefaultCredentials
            ElseIf config.HttpProxyUsername <> String.Empty Then
                httpProxyCredentials = New MyNetworkCredential(config.HttpProxyUsername, config.HttpProxyPassword)
            End If

            ' Get service token.
            svc = New MyShipperService()
            ' The proxy setup repeats GetProxy step by step but adds the fixed service account
            ' header instead of the store's service login.
            svc.Proxy = System.Net.WebProxy.GetDefaultProxy()
            svc.Credentials = credentials
            svc.Proxy.Credentials = httpProxyCredentials
            svc.Url = GetProxyUrl(svc, config.ServicePath)
            svc.UsernameTokenValue = New UsernameToken
            svc.UsernameTokenValue.Username = "serviceAdmin"
            svc.UsernameTokenValue.Password = GetPasswordHash(config.ServiceSerialNumber, "saltPassword")
            ' Only the service user name goes into the request; the store's service password is
            ' not part of the token request.
            Dim encryptedRequest As String = GetEncryptedServiceRequest(username, serialNumber)
            Return svc.GetServiceToken(encryptedRequest)
        Catch ex As Exception
            ' Every failure, whether from configuration, network or crypto, becomes this single
            ' message about the serial number, with the cause kept as the inner exception.
            Throw New ApplicationException(String.Format("Can not retrieve encryption information for the Shipper Service for store '{0}'. Please verify that the Shipper Service Serial Number is correct.", storename), ex)
        End Try
    End Function
    ''' <summary>
    ''' Derives a Triple DES key and IV from the password: SHA-256 gives 32 bytes, and the first 24
    ''' form the key while the last 8 form the IV, so the same password always gives the same key
    ''' and IV.
    ''' </summary>
    Private Shared Function GetTransform(ByVal transform As EncryptionTransform, ByVal password As String) As ICryptoTransform
        Dim provider As TripleDESCryptoServiceProvider = Nothing
        Dim algorithm As SHA256Managed = Nothing
        Dim key(23) As Byte
        Dim iv(7) As Byte
        Try
            algorithm = New SHA256Managed
            Dim hash() As Byte = algorithm.ComputeHash(System.Text.Encoding.UTF8.GetBytes(password))
            ' 24 key bytes plus 8 IV bytes add up to 32, exactly the size of a SHA-256 digest, so
            ' this check passes for every password.
            If hash.Length <> key.Length + iv.Length Then
                Throw New CryptographicException("Invalid hash.")
            End If
            Dim i As Integer
            ' Bytes 0 to 23 of the hash become the key.
            For i = 0 To key.Length - 1
                key(i) = hash(i)
            Next i
            ' Bytes 24 to 31 become the IV, starting right after the key bytes.
            For i = 0 To iv.Length - 1
                iv(i) = hash(key.Length + i)
            Next
            provider = New TripleDESCryptoServiceProvider
            If transform = EncryptionTransform.Decrypt Then
                Return provider.CreateDecryptor(key, iv)
            Else
                Return provider.CreateEncryptor(key, iv)
            End If
        Finally
            ' The hash object and the provider are cleared on every path, including after the
            ' transform has been returned.
            If Not algorithm Is Nothing Then
                algorithm.Clear()
            End If
            If Not provider Is Nothing Then
                provider.Clear()
            End If
        End Try
    End Function

#End Region

#Region " Private Enums "
    ''' <summary>
    ''' Chooses whether GetTransform returns an encryptor or a decryptor; both share the same key
    ''' and IV derivation.
    ''' </summary>
    Private Enum EncryptionTransform
        Encrypt
        Decrypt
    End Enum
#End Region

End Class
