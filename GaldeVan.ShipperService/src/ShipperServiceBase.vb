Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.IO
Imports GaldeVan.ShipperService.Config
Imports GaldeVan.Licensing
Imports System.Security.Cryptography
Imports System.Security.Principal
Imports System.Text
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization

Public MustInherit Class ShipperServiceBase
    Inherits WebService
    #Region "Service Definitions"
    '''<remarks>
    ''' The namespace of the service.
    ''' </remarks>
    Public Const DEFAULTNAMESPACE As String = "http://shipper-vendor.example/ShipperService/2005-12-05"

    ''' <summary>
    ''' Defines the types of encryption transforms used during
    ''' encryption and decryption.
    ''' </summary>
    Private Enum EncryptionTransform
        Encrypt = 0
        Decrypt
    End Enum

    ''' <summary>
    ''' Extends ServiceUser by holding information pertinent to the
    ''' shipper service's internal authentication mechanism. 
    ''' </summary>
    ''' <remarks>
    ''' An instance of this class would be assigned to the User 
    ''' property.
    ''' </remarks>
    Public Class ServiceUser
        Implements IIdentity
        #Region "Private Members"
        Protected _name As String
        Private _type As String
        Protected _authenticated As Boolean
        #End Region
        #Region "Constructors"
        Public Sub New(ByVal name As String, ByVal authentication As AuthenticationType, ByVal authenticated As Boolean)
            _name = name
            _type = authentication.ToString()
            _authenticated = authenticated
        End Sub
        #End Region
        #Region "IIdentity Implementation"
        #Region "Properties"
        ''' <summary>
        ''' Returns the username of the caller.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements System.Security.Principal.IIdentity.Name
            Get
                Return _name
            End Get
        End Property

        ''' <summary>
        ''' Returns the type of authentication used to validate the caller.
        ''' </summary>
        ''' <remarks>
        ''' The ServiceUser.AuthenticationType enumeration defines the 
        ''' basic types of authentication.
        ''' </remarks>
        Public ReadOnly Property AuthenticationType() As String Implements System.Security.Principal.IIdentity.AuthenticationType
            Get
                Return _type
            End Get
        End Property

        ''' <summary>
        ''' Returns true if the calling user has been successfully authenticated.
        ''' </summary>
        Public ReadOnly Property IsAuthenticated() As Boolean Implements System.Security.Principal.IIdentity.IsAuthenticated
            Get
                Return _authenticated
            End Get
        End Property
        #End Region
        #End Region
    End Class

    ''' <summary>
    ''' Represents authentication types supported by the Shipper Service.
    ''' </summary>
    Public Enum AuthenticationType
        BasicAuthentication
        BVC2004Authentication
        BVC5Authentication
        StoreFrontAuthentication
    End Enum

    ''' <summary>
    ''' Represents standard conflict types discovered during
    ''' shipment update.
    ''' </summary>
    <System.ComponentModel.Description("Types of conflict that may be discovered during shipment update.")> _
    Public Enum ConflictType
        <System.ComponentModel.Description("No conflict was discovered.")> _
        None
        <System.ComponentModel.Description("An unexpected problem occurred during the update process.")> _
        Unknown
        <System.ComponentModel.Description("The shipment does not match any existing shipment in the database.")> _
        NoMatchingShipment
        <System.ComponentModel.Description("The order that generated this shipment was cancelled.")> _
        OrderCancelled
        <System.ComponentModel.Description("The shipment status (shipped, voided) has changed in the store since the last update.")> _
        ShipmentStatusChanged
        <System.ComponentModel.Description("The shipment is missing some critical piece of information.")> _
        MissingShipmentInfo
        <System.ComponentModel.Description("The shipment data changed in the store after the shipment was prepared for shipping.")> _
        ShipmentChanged
    End Enum

    Public Class ConflictTypeWrapper
        Public InnerConflictType As ConflictType
    End Class

    ''' <summary>
    ''' SOAP header carrying the caller's username and password.
    ''' </summary>
    Public Class UsernameToken
        Inherits SoapHeader
        Public Username As String
        Public Password As String
    End Class

    ''' <summary>
    ''' SOAP header carrying the encrypted token returned by GetServiceToken.
    ''' </summary>
    Public Class RequestToken
        Inherits SoapHeader
        Public Value As String
    End Class

    ''' <summary>
    ''' Encapsulates information about an individual request.
    ''' </summary>
    ''' <remarks>
    ''' An instance of this class gets extracted from the encrypted
    ''' string passed to the GetServiceToken method.
    ''' </remarks>
    <Serializable()> _
    Public Class ServiceRequest
        Private _requestTime As DateTime
        Private _username As String
        
        #Region "Properties"
        ''' <summary>
        ''' Returns the time the request was issued.
        ''' </summary>
        Public Property RequestTime() As DateTime
            Get
                Return _requestTime
            End Get
            Set(ByVal Value As DateTime)
                _requestTime = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the username of the requesting store.
        ''' </summary>
        Public Property Username() As String
            Get
                Return _username
            End Get
            Set(ByVal Value As String)
                _username = Value
            End Set
        End Property
        #End Region
    End Class

    ''' <summary>
    ''' Represents the data that gets encrypted and then returned,
    ''' as a string, by a call to GetServiceToken.
    ''' </summary>
    ''' <remarks>
    ''' Holds the unique ID for the client session, the client's
    ''' salt value and the expiration time of the token.
    ''' </remarks>
    <Serializable()> _
    Public Class ServiceToken
#Region "Private data members"
        Private _nonce As String
        Private _salt As String
        Private _expires As DateTime
#End Region

#Region "Constructors"
        Public Sub New()
        MyBase.New()
        End Sub

        Public Sub New(ByVal nonce As String, ByVal salt As String, ByVal expires As DateTime)
            _expires = expires
            _nonce = nonce
            _salt = salt
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' Returns the expiration time for the token.
        ''' </summary>
        Public Property Expires() As DateTime
            Get
                Return _expires
            End Get
            Set(ByVal Value As DateTime)
                _expires = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns a unique ID for the session.
        ''' </summary>
        Public Property Nonce() As String
            Get
                Return _nonce
            End Get
            Set(ByVal Value As String)
                _nonce = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the salt used in authenticating the client.
        ''' </summary>
        Public Property Salt() As String
            Get
                Return _salt
            End Get
            Set(ByVal Value As String)
                _salt = Value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Compares two ServiceTokens for equality.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' Check that the object is a ServiceToken
            If Not (TypeOf obj Is ServiceToken) Then
                Return False
            End If

            Dim other As ServiceToken = CType(obj, ServiceToken)

            ' Compare each field in turn.
            If Not String.Equals(Me.Nonce, other.Nonce) Then
                Return False
            End If

            If Not String.Equals(Me.Salt, other.Salt) Then
                Return False
            End If

            If Not DateTime.Equals(Me.Expires, other.Expires) Then
                Return False
            End If

            Return True
        End Function
    End Class
    #End Region

    #Region "Variables"
    '''<remarks>
    '''Holds the current license for handy access to
    '''licensing information. Also used for determining if
    '''the license has expired.
    ''' </remarks>
    Protected _license As System.ComponentModel.License
    #End Region

    #Region "Properties and other public members"
    '''<remarks>
    '''Used for allowing the client a way to send the username/password
    '''as a soap header. Although not as secure as other encryption methods
    '''TLS or SSL can be used if a more reliable encryption method is needed.
    '''</remarks>
    Public Username As UsernameToken

    '''<remarks>
    '''Clients pass the token back to the service as 
    '''proof that a call to GetServiceToken was previously made
    '''and that the response was successful.
    '''</remarks>
    Public Token As RequestToken
    
    '''<remarks>
    ''' Enables access to all unknown header info.
    ''' <seealso cref="System.Web.Services.Protocols.SoapHeaderAttribute"/>
    ''' </remarks>
    Public UnknownHeaders() As SoapUnknownHeader
    #End Region

    #Region "Abstract Methods"
    '''<remarks>
    ''' When overridden, this method must check to see if the Shipper Service is 
    ''' configured to use the default authentication mechanism and, if it is,
    ''' verify whether the passed username/password pair is valid. Return true
    ''' if the user is authenticated, false if not.
    ''' </remarks>
    Protected MustOverride Function AuthorizedInStore(ByVal username As String, ByVal password As String) As Boolean

    '''<remarks>
    ''' When overridden, this method must attempt to change the password
    ''' specified by username to newPassword if oldPassword is valid.
    ''' Return true if the password was changed, false if not.
    ''' </remarks>
    Protected MustOverride Function ChangePasswordInStore(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean

    '''<remarks>
    ''' When overridden, this method must return a class implementing 
    ''' IIdentity that specifies the name of the user associated with
    ''' each request. The instance returned will be validated before the
    ''' rest of the request proceeds. If this method returns null, then
    ''' the call will be rejected.
    ''' </remarks>
    Protected MustOverride Function GetIdentity() As IIdentity

    '''<remarks>
    ''' When overridden, this method must return the list of drop ship vendor
    ''' names defined in the underlying store.
    ''' </remarks>
    Protected MustOverride Function GetDropShippersFromStore() As String()

    '''<remarks>
    ''' When overridden, this method should return the appropriate salt data
    ''' for username.
    ''' </remarks>
    Protected MustOverride Function GetSaltFromStore(ByVal username As String) As String

    '''<remarks>
    ''' When overridden, this method should return the shipping address for name.
    ''' If name is blank, it should return the shipping origin of the underlying
    ''' store.
    ''' </remarks>
    Protected MustOverride Function GetShipperAddressFromStore(ByVal name As String) As ShippingAddress

    '''<remarks>
    ''' When overridden, this method should return the list of shipping
    ''' methods defined in the underlying store.
    ''' </remarks>
    Protected MustOverride Function GetShippingMethodsFromStore() As ShippingMethod()

    Protected MustOverride Function GetStoreInformationFromStore() As StoreInformation

    '''<remarks>
    ''' When overridden, this method should return the list of usernames defined in
    ''' the underlying store.
    ''' </remarks>
    Protected MustOverride Function GetUsernamesFromStore() As String()

    '''<remarks>
    ''' Must be overridden to return a VersionInformation object. Usually a call
    ''' to the overloaded constructor with a string value is all that is needed, but
    ''' edition objects may be created to further clarify what special features this
    ''' release offers.
    ''' </remarks>
    Protected MustOverride Function GetVersionOfService() As VersionInformation

    '''<remarks>
    ''' When overridden, this method must control all access to the remote store
    ''' where shipment data is held.
    ''' </remarks>
    Protected MustOverride Function SendReceiveShipmentsFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset

    '''<remarks>
    ''' When overridden, this method should synchronize the state of shipments
    ''' with the data that's currently residing in the underlying store.
    ''' </remarks>
    Protected MustOverride Function SendShipmentsToStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset

    '''<remarks>
    ''' When overridden, this method should store address information in the
    ''' underlying store, appropriately identified by address.Name.
    ''' </remarks>
    Protected MustOverride Sub UpdateShipperAddressInStore(ByVal address As ShippingAddress)
    #End Region

    #Region "Protected Methods"
    ''' <summary>
    ''' Depends on Authorize() to handle filtering individual filters
    ''' in transit.
    ''' </summary>
    ''' <param name="options"></param>
    ''' <remarks>
    ''' When features are added to the master, update these filters accordingly
    ''' </remarks>
    Protected Sub Authorize(ByRef options As SendReceiveOptions)
        Dim currentUser As User

        currentUser = Me.Authorize()
        If currentUser Is Nothing = False Then

            ' A user's filters replace the drop shipper filters of the options.
            ' Settings that the user leaves at their default keep the options' values.
            If currentUser.Filters Is Nothing = False _
            AndAlso currentUser.Filters.Length > 0 Then
                options.DropShipperFilters.Clear()
                options.DropShipperFilters.AddRange(currentUser.Filters)
            End If

            If currentUser.Style.IsDefault = False Then
                options.Style = currentUser.Style.ToString()
            End If

            If currentUser.SendCustomerEmail.IsDefault = False Then
                options.SendCustomerEmail = currentUser.SendCustomerEmail.Value
            End If

            If currentUser.UpdateCustomerAddress.IsDefault = False Then
                options.UpdateCustomerAddress = currentUser.UpdateCustomerAddress.Value
            End If

            If currentUser.UpdatePaymentStatus.IsDefault = False Then
                options.UpdatePaymentStatus = currentUser.UpdatePaymentStatus.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Verifies that the caller of the GetServiceToken method is an
    ''' authentic caller. Not to be confused with standard 
    ''' authentication and authorization checks.
    ''' </summary>
    ''' <returns>Returns true if the caller is authorized.</returns>
    ''' <remarks>
    ''' Consider refactoring to an interface. Idea is that
    ''' while it may not be necessary for other customers'
    ''' store to authenticate to get a service token, the
    ''' central Shipper Service (an independent application
    ''' outside of any store software) needs to authenticate
    ''' itself before retrieving the token. This method
    ''' verifies that it is actually an authorized call.
    ''' </remarks>
    Protected Function AuthorizeServiceAdmin() As Boolean
        Try
            If Me.Username Is Nothing Then Throw New SoapHeaderException("No username token.", SoapException.ClientFaultCode)
            If Me.Username.Username <> "serviceAdmin" OrElse _
            Me.Username.Password = String.Empty Then
                Throw New SoapHeaderException("User not authenticated.", SoapException.ClientFaultCode)
            End If

            If Me._license Is Nothing Then
                Throw New SoapHeaderException("User not authenticated.", SoapException.ServerFaultCode)
            Else
                ' Hash of the serial number is ultimately passphrase of the
                ' Shipper Service central server.
                If Me.Username.Password <> GaldeVan.ShipperService.Config.Authentication.GetPasswordHash(CType(Me._license, ExtendedLicense).SerialNumber, "saltPassword") Then
                    Throw New SoapHeaderException("User not authenticated.", SoapException.ClientFaultCode)
                End If
            End If

            Return True

        Catch ex As Exception
            Throw New SoapHeaderException("Authorization failed.", SoapException.ServerFaultCode, New Exception(ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Checks the configuration to see if user authentication is required.
    ''' If it is, and if the user's identity is not set (or not authenticated)
    ''' then an exception is thrown.
    ''' </summary>
    ''' <remarks>
    ''' Implementations of this service (i.e. inheritors of this class) only
    ''' need to implement a GetIdentity method. It returns a value used for
    ''' authentication and authorization.
    ''' </remarks>
    Protected Function Authorize() As User
        Try
            If ServiceConfiguration.Instance() Is Nothing Then Throw New NullReferenceException()
            ' Only perform authentication/authorization if user name/password is enabled.
            If ServiceConfiguration.GetUserAuthenticationEnabled() = True Then
                Dim identity As IIdentity = Me.GetIdentity()

                ' Authentication check
                If identity Is Nothing Then Throw New HttpException(401, "User not authenticated.")
                If identity.IsAuthenticated = False Then Throw New HttpException(401, "User not authenticated.")

                Dim currentUser As User = ServiceConfiguration.Instance().Users.GetByKey(identity.Name)

                If currentUser Is Nothing Then
                    ' Create default user instance to use as a default template.
                    currentUser = New User()
                    currentUser.Name = identity.Name
                End If

                ' Authorization check

                ' At this point, simply assume the identity is authorized. Additional checking
                ' would be a method of uniquely identifying individual stores, by IP address
                ' for example. Information could be pulled from the user object
                ' to specify what that store is allowed to access.

                Return currentUser
            End If

            Return Nothing
        Catch ex As NullReferenceException
            Throw New ApplicationException("Shipper Service configuration file is missing.")
        Catch ex As HttpException
            Throw
        Catch ex As Exception
            Throw New HttpException(500, "Authorization failed.", New Exception(ex.Message))
        End Try
    End Function

    Protected Sub HandleLicensingException(ByVal ex As LicenseException)
        Dim xmlDoc As New XmlDocument()
        Dim el As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, SoapException.DetailElementName.Name, SoapException.DetailElementName.Namespace)
        Dim reasonDoc As XmlNode
        Dim innerEx As LicenseException
        Dim licenseEx As LicenseException
        Dim reasonNode As XmlNode, reasonMessage As XmlNode

        Dim errorMessage As String = ""

        If Not ex.InnerException Is Nothing Then
            errorMessage = ex.InnerException.Message
        Else
            If ex.Message.IndexOf("The trial license has expired.") > -1 Then
                errorMessage = "The trial license has expired and no other license files were found."
            Else
                errorMessage = "No license files were found and a trial license could not be obtained."
            End If
        End If

        If ex.Message.IndexOf("Reason") > -1 Then
            innerEx = New LicenseException(ex.LicensedType, Me, ex.Message.Substring(0, ex.Message.IndexOf("Reason")))
        Else
            innerEx = New LicenseException(ex.LicensedType, Me, ex.Message)
        End If
        licenseEx = New LicenseException(ex.LicensedType, Me, errorMessage, innerEx)

        reasonNode = xmlDoc.CreateNode(XmlNodeType.Element, "ss", "message", "http://shipper-vendor.example/Shipper")
        If ex.Message.IndexOf(". ") > -1 Then
            reasonNode.InnerText = ex.Message.Substring(0, ex.Message.IndexOf(". ") + 1)
        Else
            reasonNode.InnerText = ex.Message
        End If

        reasonMessage = xmlDoc.CreateNode(XmlNodeType.Element, "ss", "reason", "http://shipper-vendor.example/Shipper")
        reasonMessage.InnerText = errorMessage

        reasonDoc = xmlDoc.CreateNode(XmlNodeType.Element, "reason", "http://shipper-vendor.example/Shipper/")
        reasonDoc.AppendChild(reasonNode)
        reasonDoc.AppendChild(reasonMessage)
        el.AppendChild(reasonDoc)

        MyExceptionManager.Publish(ex)

        Dim soapEx As SoapException = New SoapException("You are not licensed to run Shipper Service.", SoapException.ServerFaultCode, Context.Request.Url.AbsoluteUri, el, licenseEx)

        Throw soapEx
    End Sub

    #End Region

    #Region "Private Methods"
    ''' <summary>
    ''' Given a request string, decrypts the content and returns it
    ''' as a ServiceRequest object.
    ''' </summary>
    ''' <param name="encryptedRequest"></param>
    Private Function DecryptServiceRequest(ByVal encryptedRequest As String) As ServiceRequest
        Dim sr As StringReader = Nothing

        If encryptedRequest = String.Empty Then Throw New ArgumentNullException("ServiceRequest")
        Try
            Dim serializer As New XmlSerializer(GetType(ServiceRequest))
            sr = New StringReader(Decrypt(encryptedRequest))

            Return CType(serializer.Deserialize(sr), ServiceRequest)
        Finally
            If sr Is Nothing = False Then
                sr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Given a ServiceRequest, returns an encrypted request
    ''' string.
    ''' </summary>
    ''' <param name="request"></param>
    Private Function EncryptServiceRequest(ByVal request As ServiceRequest) As String
        Dim sw As StringWriter = Nothing

        If request Is Nothing Then Throw New ArgumentNullException("ServiceRequest")
        Try
            Dim serializer As New XmlSerializer(GetType(ServiceRequest))
            Dim sb As New StringBuilder()
            sw = New StringWriter(sb)
            serializer.Serialize(sw, request)
            sw.Flush()

            Return Encrypt(sb.ToString())
        Finally
            If sw Is Nothing = False Then
                sw.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Given an encrypted token string, returns the equivalent 
    ''' ServiceToken object.
    ''' </summary>
    ''' <param name="encryptedToken"></param>
    Private Function DecryptServiceToken(ByVal encryptedToken As String) As ServiceToken
        Dim sr As StringReader = Nothing

        If encryptedToken = String.Empty Then Throw New ArgumentNullException("ServiceToken")
        Try
            Dim serializer As New XmlSerializer(GetType(ServiceToken))
            sr = New StringReader(Decrypt(encryptedToken))

            Return CType(serializer.Deserialize(sr), ServiceToken)
        Finally
            If sr Is Nothing = False Then
                sr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Serializes the token and returns an encrypted string.
    ''' </summary>
    ''' <param name="tokenData"></param>
    Private Function EncryptServiceToken(ByVal tokenData As ServiceToken) As String
        Dim sw As StringWriter = Nothing

        If tokenData Is Nothing Then Throw New ArgumentNullException("ServiceToken")
        Try
            Dim serializer As New XmlSerializer(GetType(ServiceToken))
            Dim sb As New StringBuilder()
            sw = New StringWriter(sb)
            serializer.Serialize(sw, tokenData)
            sw.Flush()

            Return Encrypt(sb.ToString())
        Finally
            If sw Is Nothing = False Then
                sw.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Given an encrypted string, decrypts the contents.
    ''' </summary>
    ''' <param name="value">The value to decrypt.</param>
    ''' <returns>The decrypted value.</returns>
    Private Function Decrypt(ByVal value As String) As String
        Dim transform As ICryptoTransform = Nothing
        Dim ms As MemoryStream = Nothing
        Dim cs As CryptoStream = Nothing
        Dim buffer() As Byte

        Try
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If

            transform = GetTransform(EncryptionTransform.Decrypt)
            ms = New MemoryStream()
            cs = New CryptoStream(ms, transform, CryptoStreamMode.Write)
            buffer = Convert.FromBase64String(value)
            cs.Write(buffer, 0, buffer.Length)
            cs.FlushFinalBlock()

            Return Encoding.UTF8.GetString(ms.ToArray())
        Catch ex As CryptographicException
            Throw New CryptographicException("Invalid input.")
        Finally
            If transform Is Nothing = False Then
                transform.Dispose()
            End If
            If ms Is Nothing = False Then
                ms.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Given a string value, encrypts the content.
    ''' </summary>
    ''' <param name="value">The string to encrypt.</param>
    ''' <returns>The encrypted string.</returns>
    Private Function Encrypt(ByVal value As String) As String
        Dim transform As ICryptoTransform = Nothing
        Dim ms As MemoryStream = Nothing
        Dim cs As CryptoStream = Nothing
        Dim buffer() As Byte

        Try
            If value = String.Empty Then
                Throw New ArgumentNullException("value")
            End If

            transform = GetTransform(EncryptionTransform.Encrypt)
            ms = New MemoryStream()
            cs = New CryptoStream(ms, transform, CryptoStreamMode.Write)
            buffer = Encoding.UTF8.GetBytes(value)
            cs.Write(buffer, 0, buffer.Length)
            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As CryptographicException
            Throw New CryptographicException("Invalid input.")
        Finally
            If transform Is Nothing = False Then
                transform.Dispose()
            End If
            If ms Is Nothing = False Then
                ms.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the ICryptoTransform used in either encrypting or
    ''' decrypting the token info.
    ''' </summary>
    ''' <param name="transform"></param>
    Private Function GetTransform(ByVal transform As EncryptionTransform) As ICryptoTransform
        Dim sha As SHA256Managed = Nothing
        Dim tdes As TripleDESCryptoServiceProvider = Nothing

        If Me._license Is Nothing Then
            Throw New CryptographicException("Missing license.")
        End If

        Try
            sha = New SHA256Managed()
            ' We need an init vector (IV) and
            ' a key value to run the cryptosystem.
            ' Both are taken from the hash of the license
            ' serial number: the first 24 bytes form the key
            ' and the remaining 8 bytes form the IV.
            Dim hash() As Byte = sha.ComputeHash(Encoding.UTF8.GetBytes(CType(Me._license, ExtendedLicense).SerialNumber))
            Dim key(23) As Byte, iv(7) As Byte
            Dim i As Integer

            ' Just check to make sure the result can actually be split
            ' as expected.
            If hash.Length <> key.Length + iv.Length Then
                Throw New CryptographicException("Invalid hash.")
            End If

            For i = 0 To key.Length - 1
                key(i) = hash(i)
            Next i

            For i = 0 To iv.Length - 1
                iv(i) = hash(i + key.Length)
            Next i

            tdes = New TripleDESCryptoServiceProvider()
            If transform = EncryptionTransform.Decrypt Then
                Return tdes.CreateDecryptor(key, iv)
            Else
                Return tdes.CreateEncryptor(key, iv)
            End If
        Finally
            If sha Is Nothing = False Then
                sha.Clear()
            End If
            If tdes Is Nothing = False Then
                tdes.Clear()
            End If
        End Try
    End Function

    Private Function GetDetailedSoapException(ByVal message As String, ByVal code As XmlQualifiedName, ByVal innerException As Exception) As Exception
        Dim xmlDoc As New XmlDocument()
        Dim element As XmlElement = _
            xmlDoc.CreateElement(System.Web.Services.Protocols.SoapException.DetailElementName.Name, System.Web.Services.Protocols.SoapException.DetailElementName.Namespace)
        Dim url As XmlNode = xmlDoc.CreateElement("url")
        If Not System.Web.HttpContext.Current Is Nothing Then
            url.InnerText = System.Web.HttpContext.Current.Request.Url.ToString()
        End If
        Dim innerText As XmlNode = xmlDoc.CreateElement("innerExceptionType")
        innerText.InnerText = innerException.GetType().ToString()
        Dim innerMessage As XmlNode = xmlDoc.CreateElement("innerExceptionMessage")

        Dim ex As Exception = innerException
        If TypeOf ex Is ApplicationException Then
            message += " --> " + ex.Message
        End If

        Do Until ex.InnerException Is Nothing
            ex = ex.InnerException
            If TypeOf (ex) Is ApplicationException Then
                message += " --> " + ex.Message
            End If
        Loop

        ' Lowest level, least generic exception message.
        innerMessage.InnerText = ex.Message
        innerMessage.InnerText = innerMessage.InnerXml

        Dim innerString As XmlNode = xmlDoc.CreateElement("innerExceptionString")
        innerString.InnerText = innerException.ToString()
        innerString.InnerText = innerString.InnerXml
        Dim assemblyListElement As XmlNode = xmlDoc.CreateElement("assemblies")
        Try
            Dim bin As String = System.IO.Path.Combine(System.Web.HttpContext.Current.Request.PhysicalApplicationPath, "bin")
            Dim fullPath As String
            For Each fullPath In Directory.GetFiles(bin)
                If System.IO.Path.GetExtension(fullPath).ToLower.EndsWith(".dll") Then
                    Dim assemblyElement As XmlNode = xmlDoc.CreateElement("assembly")
                    assemblyListElement.AppendChild(assemblyElement)

                    assemblyElement.InnerText = String.Format("{0}: ", System.IO.Path.GetFileName(fullPath))
                    Dim vi As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(fullPath)
                    If vi Is Nothing Then
                        assemblyElement.InnerText += "No version resource"
                    Else
                        assemblyElement.InnerText += vi.FileVersion
                    End If
                End If
            Next fullPath
        Catch ex2 As Exception
        End Try

        element.AppendChild(url)
        element.AppendChild(innerText)
        element.AppendChild(innerMessage)
        element.AppendChild(innerString)
        element.AppendChild(assemblyListElement)
        Return New SoapException(message, code, String.Empty, element)
    End Function
    #End Region

    #Region "Methods meant to be called by Solo"
    #Region "Administrative Methods"
    <WebMethod(Description:="Returns a boolean true if the username and password are valid in the underlying store.")> _
    Public Function Authorized(ByVal username As String, ByVal password As String) As Boolean
        Try
            Return Me.AuthorizedInStore(username, password)
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not validate user.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Returns general information about the underlying store.")> _
    Public Function GetStoreInformation() As StoreInformation
        Try
            Return Me.GetStoreInformationFromStore()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not extract store information.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Returns the assembly version of Shipper Service. Can be used to verify that the service is available.")> _
    Public Function GetVersionInformation() As VersionInformation
        Try
            Return Me.GetVersionOfService()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve assembly version.", SoapException.ServerFaultCode, ex)
        End Try
    End Function
    #End Region

    <WebMethod(Description:="Changes the password for username in the underlying store."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            Me.Authorize()
            Return Me.ChangePasswordInStore(username, oldPassword, newPassword)
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not change password.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Returns a list of drop shipper names used in the underlying store. The names can be passed to GetShipperAddress to retrieve the shipper's address."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function GetDropShippers() As String()
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            Dim currentUser As User = Me.Authorize()
            Dim shippers() As String = Me.GetDropShippersFromStore()
            If shippers Is Nothing OrElse currentUser Is Nothing Then
                Return shippers
            Else
                Return Utility.ApplyFiltersToDropShippers(Me.GetDropShippersFromStore(), currentUser.Filters)
            End If
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve drop shippers.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Used for authentication."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function GetServiceToken(ByVal request As String) As String
        Dim expiration As DateTime
        Dim nonce As String
        Dim salt As String
        Dim sReq As ServiceRequest
        Dim encryptedToken As String
        Try
            Me.AuthorizeServiceAdmin()
            If request = String.Empty Then Throw New ArgumentNullException("request")
            If Me._license Is Nothing Then Throw New ApplicationException("No license.")
            sReq = Me.DecryptServiceRequest(request)

            salt = Me.GetSaltFromStore(sReq.Username)

            ' Generate a nonce and the expiration of the token.
            nonce = Guid.NewGuid().ToString()

            ' Use UTC time so that the different time zones
            ' in question don't have to be synchronized.
            Dim timeNow As DateTime = DateTime.UtcNow
            expiration = timeNow.AddMinutes(8)

            ' Finally, generate a unique string that represents the token
            ' and return an encrypted/encoded version to the
            ' client store.
            encryptedToken = Me.EncryptServiceToken(New ServiceToken(nonce, salt, expiration))

            Return encryptedToken
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve service token.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    ' Used by Drop Shippers as well as Stores.
    <WebMethod(Description:="Retrieves a shipper's address from the underlying store. Leave the name parameter blank to retrieve the store's address, otherwise name identifies the shipping vendor or manufacturer."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function GetShipperAddress(ByVal name As String) As ShippingAddress
        Dim currentUser As User

        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            currentUser = Me.Authorize()

            ' Perform address filtering according to authenticated user filters
            If Not currentUser Is Nothing Then
                If Utility.FilterOutName(name, currentUser.Filters) Then
                    Return Nothing
                End If
            End If
            Return Me.GetShipperAddressFromStore(name)
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve address.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Returns the list of shipping methods used in the underlying store."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function GetShippingMethods() As ShippingMethod()
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            Me.Authorize()
            Return Me.GetShippingMethodsFromStore()
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve shipping methods.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Returns the list of usernames in the underlying store."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Function GetUsernames() As String()
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            Me.Authorize()
            Return Me.GetUsernamesFromStore()
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not retrieve usernames.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Synchronizes shipment information with the underlying store."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders"), _
    XmlInclude(GetType(ConflictTypeWrapper))> _
    Public Overridable Function SendReceiveShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()

            ' If no options were sent, use the defaults.
            If options Is Nothing = True Then
                options = New SendReceiveOptions()
            End If

            Me.Authorize(options)

            ' If the shipments dataset is empty, create a new one since the default instance
            ' won't serialize even via ReadXml.
            If shipments Is Nothing = True Then
                shipments = New ShipperDataset()
            End If

            ' Get new shipments, convert data to a definite state.
            Dim newShipments As ShipperDataset = Me.SendReceiveShipmentsFromStore(shipments, options)
            Utility.ApplyTransformation(newShipments, options)
            Utility.ApplyFiltersToShipments(newShipments, options)

            ' Merge the new and the old together to get a shipments dataset
            ' with the normal conflict resolution and merging possibilities.
            Utility.MergeNewShipments(shipments, newShipments)

            Return CType(shipments.GetChanges(), ShipperDataset)

        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As System.Web.HttpException
            Throw
        Catch ex As ApplicationException
            Throw GetDetailedSoapException(ex.Message, SoapException.ServerFaultCode, ex)
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not process shipments.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Update individual shipments in the underlying store. This method does not return new shipments. Use SendReceiveShipments to synchronize shipments."), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Overridable Function SendShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset

        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()

            ' If no options were sent, use the defaults.
            If options Is Nothing = True Then
                options = New SendReceiveOptions()
            End If

            Me.Authorize(options)

            ' If the shipments dataset is empty, create a new one since the default instance
            ' won't serialize even via ReadXml.
            If shipments Is Nothing = True Then
                shipments = New ShipperDataset()
            End If

            ' The only information returned to the client
            ' are individual update conflicts.
            Return Me.SendShipmentsToStore(shipments, options)
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not process shipment.", SoapException.ServerFaultCode, ex)
        End Try
    End Function

    <WebMethod(Description:="Updates a shipper's address in the underlying store."), _
    SoapHeader("Token", Direction:=SoapHeaderDirection.In), _
    SoapHeader("Username", Direction:=SoapHeaderDirection.In), _
    SoapHeader("UnknownHeaders")> _
    Public Sub UpdateShipperAddress(ByVal address As ShippingAddress)
        Try
            Me.ValidateUsernameToken()
            Me.ValidateRequestToken()
            Me.Authorize()
            Me.UpdateShipperAddressInStore(address)
        Catch ex As SoapHeaderException
            MyExceptionManager.Publish(ex)
            Throw ex
        Catch ex As System.Web.HttpException
            MyExceptionManager.Publish(ex)
            Throw
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
            Throw GetDetailedSoapException("Can not update address.", SoapException.ServerFaultCode, ex)
        End Try
    End Sub
    #End Region

    #Region "Public Methods"
    '''<remarks>
    '''Allows usercontrols to display current license information.
    '''</remarks>
    Public Function GetLicense() As ExtendedLicense
        Return CType(Me._license, ExtendedLicense)
    End Function

    Public Function IsTrial() As Boolean
        If Me._license Is Nothing Then Return False
        Return CType(Me._license, ExtendedLicense).IsTrial
    End Function
    #End Region

    #Region "Service Configuration"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not _license Is Nothing Then
                _license.Dispose()
                _license = Nothing
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    #End Region

    #Region "Validation"
    Private Sub ValidateRequestToken()
        Dim decodedToken As ServiceToken
        Try
            If Me.Token Is Nothing Then Throw New SoapHeaderException("Missing request token.", SoapException.ClientFaultCode)
            If Me.Token.Value = String.Empty Then Throw New SoapHeaderException("Invalid request token.", SoapException.ClientFaultCode)

            Try
                decodedToken = Me.DecryptServiceToken(Me.Token.Value)
            Catch ex As Exception
                Throw New SoapHeaderException("Invalid request token.", SoapException.ClientFaultCode, ex)
            End Try

            If decodedToken Is Nothing Then Throw New SoapHeaderException("Invalid request token.", SoapException.ClientFaultCode)
            If decodedToken.Expires.CompareTo(DateTime.UtcNow) < 0 Then
                Throw New SoapHeaderException("Invalid request token.", SoapException.ClientFaultCode)
            End If

        Finally
            decodedToken = Nothing
        End Try
    End Sub

    Private Sub ValidateUsernameToken()
        If Me.Username Is Nothing Then Throw New SoapHeaderException("Missing username token.", SoapException.ClientFaultCode)
    End Sub
    #End Region
End Class
