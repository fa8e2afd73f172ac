' Static wrappers around the BVC2004 WebServices2 web service proxy, so shipper code can reach
' catalog, order, package, membership, contact, security and shipping operations with one call
' each. Each service call goes through a fresh proxy from GetBVC2004ServicesProxy. That proxy is
' pointed at a BVServices folder under the StandardURL app setting, carries the default
' credentials, and is disposed as soon as the call ends. Country ISO codes, the shipping-method
' list and shipping-method type names are kept in the ASP.NET cache under fixed keys, with a
' one-hour sliding expiration. Those members therefore need HttpContext.Current and must run
' inside a web request.
Imports GaldeVan.ShipperService.BVC2004.BVC2004Services2
Imports System.Configuration
Imports System.Web
Imports System.Web.Caching
Imports Microsoft.VisualBasic
Imports System.Collections

''' <summary>
''' Holds only shared members and no instance state. The cached lookups live in the application-wide
''' HttpContext cache rather than in fields, so every request in the app domain sees the same
''' entries.
''' </summary>
Public NotInheritable Class BVC2004ServiceAccess
    
    ''' <summary>
    ''' These keys are qualified with the assembly namespace so they do not collide with other
    ''' entries in the application-wide ASP.NET cache.
    ''' </summary>
    Private Const ISOCODESKEY As String = "GaldeVan.ShipperService.BVC2004.ISOCodes"
    Private Const SHIPPINGMETHODSKEY As String = "GaldeVan.ShipperService.BVC2004.ShippingMethods"
    Private Const SHIPPINGNAMESKEY As String = "GaldeVan.ShipperService.BVC2004.ShippingMethodTypeNames"
    
    'BVC2004ServiceAccess can not be instantiated
    Private Sub New()
    End Sub
    
    Public Shared Function Catalog_Products_GetProduct(ByVal token As AuthenticationToken, ByVal productID As String) As Product
        ' Using disposes the proxy even though Return leaves from inside the block. The other
        ' one-call wrappers below follow the same pattern.
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.Catalog_Products_GetProduct(token, productID)
        End Using
    End Function
    
    Public Shared Function Countries_GetISOCode(ByRef token As AuthenticationToken, ByVal countryCode As String) As String
        ' The cached StringDictionary starts empty and is filled one country at a time.
        ' StringDictionary stores keys in lower case, so lookups ignore the case of countryCode.
        Dim myList As Specialized.StringDictionary = CType(HttpContext.Current.Cache.Item(ISOCODESKEY), Specialized.StringDictionary)
        If (myList Is Nothing) Then
            myList = New Specialized.StringDictionary
            ' Add stores the empty dictionary with a one-hour sliding expiration. The same object
            ' is filled below, so later entries are visible through the cache without another Add.
            HttpContext.Current.Cache.Add(ISOCODESKEY, myList, Nothing, Cache.NoAbsoluteExpiration, TimeSpan.FromHours(1), CacheItemPriority.Normal, Nothing)
        End If
        
        Dim myCode As String
        myCode = myList.Item(countryCode)
        ' An absent key returns Nothing, and in Visual Basic Nothing compares equal to
        ' String.Empty. Both a miss and a cached empty code therefore go to the service, so an
        ' empty answer is fetched again on every call.
        If (myCode = String.Empty) Then
            Using myService As WebServices2 = GetBVC2004ServicesProxy()
                myCode = myService.ContentServices_Countries_GetISOCode(token, countryCode)
                ' Writes to the shared dictionary are serialized on the dictionary itself, because
                ' concurrent requests can fill the same instance.
                SyncLock myList
                    myList.Item(countryCode) = myCode
                End SyncLock
                ' Insert, unlike Add, replaces an existing entry. This puts the dictionary back
                ' even if it was evicted while the service call ran, and restarts the one-hour
                ' sliding window.
                HttpContext.Current.Cache.Insert(ISOCODESKEY, myList, Nothing, Cache.NoAbsoluteExpiration, TimeSpan.FromHours(1), CacheItemPriority.Normal, Nothing)
            End Using
        End If
        
        Return myCode
    End Function
    
    Public Shared Function Countries_GetRegionsForCountry(ByRef token As AuthenticationToken, ByVal countryCode As String) As DataSet
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContentServices_Countries_GetRegionsForCountry(token, countryCode)
        End Using
    End Function
    
    Public Shared Function Manufacturers_GetManufacturer(ByRef token As AuthenticationToken, ByVal manufacturerID As Integer) As Manufacturer
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Manufacturers_GetManufacturer(token, manufacturerID)
        End Using
    End Function
    
    Public Shared Function Manufacturers_ListManufacturersAlphabetical(ByRef token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String) As DataSet
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Manufacturers_ListManufacturersAlphabetical(token, startCharacter, endCharacter)
        End Using
    End Function
    
    Public Shared Function Manufacturers_Update(ByRef token As AuthenticationToken, ByVal manufacturer As Manufacturer) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Manufacturers_Update(token, manufacturer)
        End Using
    End Function
    
    Public Shared Function MembershipServices_AuthenticateUser(ByRef token As AuthenticationToken, ByVal username As String, ByVal password As String) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.MembershipServices_AuthenticateUser(token, username, password)
        End Using
    End Function
    
    Public Shared Function MembershipServices_GetUser(ByRef token As AuthenticationToken, ByVal username As String) As UserAccount
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.MembershipServices_GetUser(token, username)
        End Using
    End Function
    
    ''' <summary>
    ''' Takes no token, and returns the AuthenticationToken type that the other members expect as
    ''' their first argument.
    ''' </summary>
    Public Shared Function MembershipServices_Login(ByVal username As String, ByVal password As String) As AuthenticationToken
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.MembershipServices_Login(username, password)
        End Using
    End Function
    
    Public Shared Sub MembershipServices_UpdateUser(ByRef token As AuthenticationToken, ByVal user As UserAccount)
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            myService.MembershipServices_UpdateUser(token, user)
        End Using
    End Sub
    
    Public Shared Function OrderItems_Update(ByRef token As AuthenticationToken, ByVal orderItem As OrderItem) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_OrderItems_Update(token, orderItem)
        End Using
    End Function
    
    Public Shared Function OrderNotes_CreateNew(ByRef token As AuthenticationToken, ByVal note As OrderNote) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_OrderNotes_CreateNew(token, note)
        End Using
    End Function
    
    Public Shared Function Orders_EvaluateOrderCompleteStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_EvaluateOrderCompleteStatus(token, orderID)
        End Using
    End Function
    
    Public Shared Function Orders_EvaluateOrderShippingStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_EvaluateOrderShippingStatus(token, orderID)
        End Using
    End Function
    
    Public Shared Function Orders_FindUnshippedOrders(ByRef token As AuthenticationToken) As DataSet
        Dim myService As WebServices2
        Try
            myService = GetBVC2004ServicesProxy()
            Return myService.OrderServices_FindUnshippedOrders(token)
        Catch ex As Exception
            ' A failure after the proxy is built is wrapped with the proxy URL and the current
            ' request URL, so a bad StandardURL setting shows in the error. The original
            ' exception stays as InnerException.
            If (myService Is Nothing) Then Throw
            Throw New ApplicationException(String.Format("Service Url: {0}, Reqeust Url: {1}", myService.Url, HttpContext.Current.Request.Url), ex)
        Finally
            ' Disposal happens here rather than in a Using block so that the Catch above can still
            ' read myService.Url before the proxy is released.
            If Not (myService Is Nothing) Then
                myService.Dispose()
                myService = Nothing
            End If
        End Try
    End Function
    
    Public Shared Function Orders_GetExistingOrder(ByRef token As AuthenticationToken, ByVal orderID As Integer) As Order
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_GetExistingOrder(token, orderID)
        End Using
    End Function
    
    Public Shared Function Orders_SaveOrderWithoutCalculation(ByRef token As AuthenticationToken, ByVal order As Order) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_SaveOrderWithoutCalculation(token, order)
        End Using
    End Function
    
    Public Shared Function Orders_UpdatePaymentStatus(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByVal paymentStatus As OrderPaymentStatus1) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.OrderServices_UpdateOrderPaymentStatus(token, orderID, paymentStatus)
        End Using
    End Function
    
    Public Shared Function Packages_GetOrderItems(ByRef token As AuthenticationToken, ByVal packageID As Integer) As OrderItem()
        ' The service result is copied into an ArrayList and turned into a typed array with
        ' ToArray(GetType(OrderItem)), so the caller receives OrderItem(). AddRange throws
        ' ArgumentNullException if the service returns Nothing.
        Dim myArrayList As New ArrayList
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            myArrayList.AddRange(myService.ShippingServices_Packages_GetItemsForPackage(token, packageID))
            Return CType(myArrayList.ToArray(GetType(OrderItem)), OrderItem())
        End Using
    End Function
    
    Public Shared Function Packages_GetPackageByID(ByRef token As AuthenticationToken, ByVal packageID As Integer) As Package
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ShippingServices_Packages_GetPackageByID(token, packageID)
        End Using
    End Function
    
    Public Shared Function Packages_GetPackageShippingStatus(ByRef token As AuthenticationToken, ByVal packageID As Integer) As PackageShippingStatus
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            ' The status call takes a Package object rather than an ID. The package is fetched
            ' first on the same proxy, which costs two round trips in one proxy lifetime.
            Dim myPackage As Package = myService.ShippingServices_Packages_GetPackageByID(token, packageID)
            Return myService.ShippingServices_Packages_GetPackageShippingStatus(token, myPackage)
        End Using
    End Function
    
    Public Shared Function Packages_Update(ByRef token As AuthenticationToken, ByVal package As Package) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ShippingServices_Packages_Update(token, package)
        End Using
    End Function
    
    Public Shared Function SecurityServices_UserHasPermission(ByRef token As AuthenticationToken, ByVal username As String, ByVal permission As RolePermission) As Boolean
        Dim myService As WebServices2
        Try
            myService = GetBVC2004ServicesProxy()
            Return myService.SecurityServices_UserHasPermission(token, username, permission)
        Catch ex As Exception
        Finally
            If Not (myService Is Nothing) Then
                myService.Dispose()
                myService = Nothing
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' The permissions array is forwarded whole, so the entire set is evaluated by the service in a
    ''' single call.
    ''' </summary>
    Public Shared Function SecurityServices_UserHasPermissions(ByRef token As AuthenticationToken, ByVal username As String, ByVal permissions() As RolePermission) As Boolean
        Dim myService As WebServices2
        Try
            myService = GetBVC2004ServicesProxy()
            Return myService.SecurityServices_UserHasPermissions(token, username, permissions)
        Catch ex As Exception
        Finally
            If Not (myService Is Nothing) Then
                myService.Dispose()
                myService = Nothing
            End If
        End Try
    End Function
    
    Public Shared Function ShippingServices_GetAllShippingMethods(ByRef token As AuthenticationToken) As DataSet
        Dim myData As DataSet
        ' The DataSet object itself is cached, so all callers in the app domain get the same
        ' instance for up to an hour after its last access. Changes one caller makes to it are
        ' seen by later callers.
        myData = CType(HttpContext.Current.Cache.Item(SHIPPINGMETHODSKEY), DataSet)
        If (myData Is Nothing) Then
            Using myService As WebServices2 = GetBVC2004ServicesProxy()
                myData = myService.ShippingServices_GetAllShippingMethods(token)
                ' Add leaves an existing entry untouched. If another request cached the list
                ' first, this request still returns its own freshly fetched copy, and later calls
                ' get the other one.
                HttpContext.Current.Cache.Add(SHIPPINGMETHODSKEY, myData, Nothing, Cache.NoAbsoluteExpiration, TimeSpan.FromHours(1), CacheItemPriority.Normal, Nothing)
            End Using
        End If
        Return myData
    End Function
    
    Public Shared Function ShippingServices_GetShippingMethodTypeName(ByRef token As AuthenticationToken, ByVal methodType2 As ShippingMethodType2) As String
        ' Names are keyed by the member name of methodType2 (its ToString), not by its numeric
        ' value.
        Dim myDictionary As Specialized.StringDictionary = CType(HttpContext.Current.Cache.Item(SHIPPINGNAMESKEY), Specialized.StringDictionary)
        If (myDictionary Is Nothing) Then
            ' A new dictionary reaches the cache only through the Add further down, which runs
            ' when a name is added. Add is ignored when the key already exists, which does no harm
            ' for a dictionary that came from the cache, since that object is the one being
            ' filled.
            myDictionary = New Specialized.StringDictionary
        End If
        ' The whole check-and-fill step runs under a lock on the dictionary. A service call for
        ' one missing name therefore holds up every other request using the same cached dictionary
        ' until it returns.
        SyncLock myDictionary
            If Not myDictionary.ContainsKey(methodType2.ToString) Then
                Dim myNames() As String = System.[Enum].GetNames(GetType(ShippingMethodType))
                ' ShippingMethodType2 is translated to ShippingMethodType by member name, because
                ' the service method takes the latter. A name with no counterpart in
                ' ShippingMethodType is cached as its own display text, and the service is not
                ' called for it.
                If (Array.IndexOf(myNames, methodType2.ToString) = -1) Then
                    myDictionary.Add(methodType2.ToString, methodType2.ToString())
                Else
                    ' The initial None is overwritten at once. Parse cannot fail here, because
                    ' IndexOf has just confirmed that the name exists in ShippingMethodType.
                    Dim myMethodType As ShippingMethodType = ShippingMethodType.None
                    myMethodType = CType(System.[Enum].Parse(GetType(ShippingMethodType), methodType2.ToString), ShippingMethodType)
                    Using myService As WebServices2 = GetBVC2004ServicesProxy()
                        myDictionary.Add(methodType2.ToString, myService.ShippingServices_GetShippingMethodTypeName(token, myMethodType))
                    End Using
                End If
                HttpContext.Current.Cache.Add(SHIPPINGNAMESKEY, myDictionary, Nothing, Cache.NoAbsoluteExpiration, TimeSpan.FromHours(1), CacheItemPriority.Normal, Nothing)
            End If
        End SyncLock
        ' The read happens outside the lock. The entry was added above when it was missing, and
        ' the local reference keeps the dictionary alive, so the name is found even if the cache
        ' evicted the dictionary in the meantime.
        Return myDictionary.Item(methodType2.ToString)
    End Function
    
    Public Shared Function Users_GetUserByID(ByRef token As AuthenticationToken, ByVal userID As Integer) As UserAccount
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.MembershipServices_GetUserByID(token, userID)
        End Using
    End Function
    
    ''' <summary>
    ''' Makes exactly the same service call as MembershipServices_UpdateUser.
    ''' </summary>
    Public Shared Sub Users_UpdateUser(ByRef token As AuthenticationToken, ByVal user As UserAccount)
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            myService.MembershipServices_UpdateUser(token, user)
        End Using
    End Sub
    
    Public Shared Function Vendors_GetVendor(ByRef token As AuthenticationToken, ByVal vendorID As Integer) As Vendor
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Vendors_GetVendor(token, vendorID)
        End Using
    End Function
    
    Public Shared Function Vendors_ListVendorsAlphabetical(ByRef token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String) As DataSet
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Vendors_ListVendorsAlphabetical(token, startCharacter, endCharacter)
        End Using
    End Function
    
    Public Shared Function Vendors_Update(ByRef token As AuthenticationToken, ByVal vendor As Vendor) As Boolean
        Using myService As WebServices2 = GetBVC2004ServicesProxy()
            Return myService.ContactServices_Vendors_Update(token, vendor)
        End Using
    End Function
    
    ''' <summary>
    ''' Builds a new proxy for each wrapper call, so no proxy state is shared between requests or
    ''' threads. Callers own the returned object and must dispose it, which every wrapper does.
    ''' </summary>
    Private Shared Function GetBVC2004ServicesProxy() As WebServices2
        Dim myService As New MyBVC2004Services2
        ' Only the last path segment of the proxy's built-in Url is kept, such as its .asmx file
        ' name. That name is then placed under a BVServices folder beneath the StandardURL app
        ' setting, so changing that one setting redirects every call.
        Dim myServiceName As String = IO.Path.GetFileName(myService.Url)
        Dim myBVUrl As String = IO.Path.Combine(ConfigurationSettings.AppSettings("StandardURL"), "BVServices")
        myService.Url = IO.Path.Combine(myBVUrl, myServiceName)
        ' DefaultCredentials sends the Windows identity the code is running under, that is, the
        ' process account or the impersonated user.
        myService.Credentials = System.Net.CredentialCache.DefaultCredentials
        Return myService
    End Function
End Class
