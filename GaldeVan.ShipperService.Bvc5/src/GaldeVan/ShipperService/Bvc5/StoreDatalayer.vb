Imports System.Configuration
Imports System.Web
Imports GaldeVan.ShipperService
Imports SSBvc5Services = GaldeVan.ShipperService.Bvc5.BVC5Services3

Namespace Global.GaldeVan.ShipperService.Bvc5
''' <summary>
''' The store side of the BVC5 Shipper Service. Every store call goes through BVC5ServiceAccess to the
''' store's web services, after a login with the caller's store credentials. Orders that are not fully
''' shipped become shipments, one for each of their unshipped packages; shipments sent back are
''' written to those packages.
''' </summary>
Public Class StoreDatalayer
    Inherits StoreDatalayerBase

#Region "Private constants"
    ' The store settings this layer reads and writes.
    Private Const SETTING_SITENAME As String = "SiteName"
    ''' <summary>
    ''' SiteStandardRoot holds the store's own public root URL. The token overload of GetSiteUrl
    ''' reads it and falls back to the StandardURL appSetting when it is empty.
    ''' </summary>
    Private Const SETTING_SITEURL As String = "SiteStandardRoot"
    ''' <summary>
    ''' ContactEmail is read as the ship-from email for new shipments. Updating the store's address
    ''' (key "C") overwrites it.
    ''' </summary>
    Private Const SETTING_CONTACTEMAIL As String = "ContactEmail"
    ''' <summary>
    ''' SiteShippingAddress holds the store's ship-from address as one XML string. GetStoreAddress
    ''' parses it, and UpdateShipperAddress replaces the whole string.
    ''' </summary>
    Private Const SETTING_SHIPFROMADDRESS As String = "SiteShippingAddress"
    ' The permissions a store user needs to sign in to the service.
    Private Shared ReadOnly ADMINPERMISSIONS() As String = New String() {"LoginToAdmin", "AccessPeopleArea"}
#End Region

#Region "Private variables"
    ''' <summary>
    ''' Cache for GetProductName, shared by every call in the application domain. Empty means "not
    ''' read yet", so if no product attribute is found, the assembly is searched again on every
    ''' call.
    ''' </summary>
    Private Shared _productName As String = String.Empty
#End Region

#Region "Store information"
    ''' <summary>
    ''' The store's root URL, from the appSetting StandardURL. The store's web services are found
    ''' below it.
    ''' </summary>
    Public Shared Function GetSiteUrl() As String
        ' A missing StandardURL key makes AppSettings return Nothing. Calling ToString on it then
        ' raises NullReferenceException, which leaves this method wrapped in the
        ' ApplicationException below.
        Try
            Return ConfigurationManager.AppSettings("StandardURL").ToString
        Catch ex As Exception
            ' The original failure is kept as the inner exception.
            Throw New ApplicationException("Can not retrieve web site url.", ex)
        End Try
    End Function

    ''' <summary>
    ''' The store's public URL as the store itself reports it.
    ''' </summary>
    Public Shared Function GetSiteUrl(ByVal token As SSBvc5Services.AuthenticationToken) As String
        ' In VB, comparing a string with String.Empty is also True for Nothing. So a blank or
        ' absent store setting falls back to the appSetting, and if that is missing too, this
        ' throws as GetSiteUrl() does.
        Dim url As String = BVC5ServiceAccess.WebAppSettings_GetStringSetting(token, SETTING_SITEURL)
        If url = String.Empty Then url = GetSiteUrl()
        Return url
    End Function

    ''' <summary>
    ''' Reads the setting in process through GetCoreSetting, so no credentials are needed. The token
    ''' overload asks the store's web service instead.
    ''' </summary>
    Public Shared Function GetStoreName() As String
        Return GetCoreSetting(SETTING_SITENAME)
    End Function

    ''' <summary>
    ''' GetNewShipments uses this overload to pass the store name to Utility.PrepareShipperDataset.
    ''' </summary>
    Public Shared Function GetStoreName(ByVal token As SSBvc5Services.AuthenticationToken) As String
        Return BVC5ServiceAccess.WebAppSettings_GetStringSetting(token, SETTING_SITENAME)
    End Function

    ''' <summary>
    ''' In-process read with no login, the same as GetStoreName().
    ''' </summary>
    Public Shared Function GetPrimaryEmail() As String
        Return GetCoreSetting(SETTING_CONTACTEMAIL)
    End Function

    ''' <summary>
    ''' GetShipperAddress reports this as the email of the store's own address, and GetNewShipments
    ''' uses it as every shipment's ship-from email.
    ''' </summary>
    Public Shared Function GetPrimaryEmail(ByVal token As SSBvc5Services.AuthenticationToken) As String
        Return BVC5ServiceAccess.WebAppSettings_GetStringSetting(token, SETTING_CONTACTEMAIL)
    End Function

    ''' <summary>
    ''' Without a caller's credentials the settings are read from the store's core assembly, which
    ''' runs in the same application as the service (WebAppSettings.GetStringSetting).
    ''' </summary>
    Private Shared Function GetCoreSetting(ByVal name As String) As String
        Try
            ' Loading by name needs the core assembly to be loadable in the service's application
            ' domain. A load failure is caught and wrapped below.
            Dim core As Reflection.Assembly = Reflection.Assembly.Load("BVSoftware.Bvc5.Core")
            ' Passing True for throwOnError makes a missing type raise an exception instead of
            ' returning Nothing. The catch then turns it into the same ApplicationException.
            Dim settings As Type = core.GetType("BVSoftware.Bvc5.Core.WebAppSettings", True)
            ' The invoke is static, so the target is Nothing and the setting name is the only
            ' argument. The result comes back as Object and is converted with CStr.
            Return CStr(settings.InvokeMember("GetStringSetting", Reflection.BindingFlags.InvokeMethod Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {name}))
        Catch ex As Exception
            ' Every reflection failure surfaces as one exception type that names the setting. The
            ' original error is kept as its inner exception.
            Throw New ApplicationException(String.Format("Can not retrieve the store setting {0}.", name), ex)
        End Try
    End Function

    Public Shared Function GetProductName() As String
        ' Read once from AssemblyProductAttribute. It prefixes order notes and is the event log
        ' source.
        If _productName = String.Empty Then
            ' GetCustomAttributes(False) returns the attributes declared on the executing
            ' assembly. The first AssemblyProductAttribute found is used.
            For Each attribute As Object In System.Reflection.Assembly.GetExecutingAssembly.GetCustomAttributes(False)
                If TypeOf (attribute) Is System.Reflection.AssemblyProductAttribute Then
                    _productName = CType(attribute, System.Reflection.AssemblyProductAttribute).Product
                    Exit For
                End If
            Next
        End If
        ' Returns an empty string when the assembly carries no product attribute. Order notes and
        ' event log entries then get an empty prefix or source.
        Return _productName
    End Function
#End Region

#Region "Users"
    ''' <summary>
    ''' Logs in to the store. A rejected login throws.
    ''' </summary>
    Private Shared Function Login(ByVal username As String, ByVal password As String) As SSBvc5Services.AuthenticationToken
        ' Treats both Nothing and a token flagged TokenRejected as a failed login. Every public
        ' method that fetches or changes store data calls Login first, so bad credentials stop it
        ' before any store call.
        Dim token As SSBvc5Services.AuthenticationToken = BVC5ServiceAccess.Login(username, password)
        If token Is Nothing OrElse token.TokenRejected Then
            ' VB string equality also treats Nothing as blank here, so a missing user name gets
            ' the blank-username message, with the reason as the inner exception.
            If username = String.Empty Then
                Throw New ArgumentException("Invalid username.", New ApplicationException("BVC5 does not allow blank usernames access to store data."))
            Else
                ' ArgumentException tells the caller that the credentials themselves were refused.
                Throw New ArgumentException(String.Format("'{0}' is not authorized to use BVC5 web services.", username))
            End If
        End If
        Return token
    End Function

    ''' <summary>
    ''' Checks no permissions: any account the store accepts returns True.
    ''' </summary>
    Public Shared Function IsUserAuthentic(ByVal username As String, ByVal password As String) As Boolean
        Dim token As SSBvc5Services.AuthenticationToken = BVC5ServiceAccess.Login(username, password)
        ' A rejected login returns False and never throws.
        Return token IsNot Nothing AndAlso Not token.TokenRejected
    End Function

    ''' <summary>
    ''' Unlike IsUserAuthentic, a rejected login throws. The user must hold both admin permissions.
    ''' </summary>
    Public Shared Function IsAdminAuthentic(ByVal username As String, ByVal password As String) As Boolean
        ' Login throws for rejected credentials, so this returns False only for an accepted user
        ' who lacks a permission.
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        ' token.UserBvin is the logged-in account, so the check is on the caller's own user. Both
        ' entries of ADMINPERMISSIONS must be held.
        Return BVC5ServiceAccess.Membership_UserAccount_DoesUserHaveAllPermissions(token, token.UserBvin, ADMINPERMISSIONS)
    End Function

    Public Shared Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        ' Logging in with the old password proves it before any change.
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, oldPassword)
        ' The account is looked up by the same name that just logged in. A Nothing result still
        ' gets its own clear error.
        Dim account As SSBvc5Services.UserAccount = BVC5ServiceAccess.Membership_UserAccount_FindByUserName(token, username)
        If account Is Nothing Then Throw New ArgumentException(String.Format("'{0}' is not a store user.", username))
        ' The store's EncryptPassword call produces the stored form of the new password for this
        ' account. It replaces account.Password before the whole account is written back.
        account.Password = BVC5ServiceAccess.Membership_UserAccount_EncryptPassword(token, account, newPassword)
        ' Returns the store's update result. False means the password was not changed, and nothing
        ' is thrown.
        Return BVC5ServiceAccess.Membership_UserAccount_Update(token, account)
    End Function

    Public Shared Function GetUserNames(ByVal username As String, ByVal password As String) As String()
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        Dim users As New List(Of String)
        ' The store's list may hold blanks and repeats. Both are filtered below.
        Dim names() As String = BVC5ServiceAccess.Membership_UserAccount_GetUserNames(token)
        If names IsNot Nothing Then
            For Each name As String In names
                ' Empty user names are skipped, and the rest are returned sorted.
                If name <> String.Empty AndAlso Not users.Contains(name) Then users.Add(name)
            Next
        End If
        ' Contains is case-sensitive, so "Bob" and "bob" both stay. The sort ignores case
        ' ordinally, so {"bob", "Alice"} comes out as {"Alice", "bob"}.
        users.Sort(StringComparer.OrdinalIgnoreCase)
        Return users.ToArray()
    End Function
#End Region

#Region "Shippers and shipping methods"
    ''' <summary>
    ''' Vendor names first, then manufacturer names, as the store lists them.
    ''' </summary>
    Public Shared Function GetDropShippers(ByVal username As String, ByVal password As String) As String()
        ' Credentials are checked before either list is read.
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        Dim results As New List(Of String)
        ' Names are neither sorted nor de-duplicated. A vendor and a manufacturer with the same
        ' display name appear twice, and FindShipper resolves that name to the vendor.
        Dim vendors() As SSBvc5Services.Vendor = BVC5ServiceAccess.Contacts_Vendor_FindAll(token)
        If vendors IsNot Nothing Then
            For Each vendor As SSBvc5Services.Vendor In vendors
                ' Blank display names are left out because GetShipperAddress treats a blank name
                ' as the store itself.
                If vendor.DisplayName <> String.Empty Then results.Add(vendor.DisplayName)
            Next
        End If
        Dim manufacturers() As SSBvc5Services.Manufacturer = BVC5ServiceAccess.Contacts_Manufacturer_FindAll(token)
        If manufacturers IsNot Nothing Then
            For Each manufacturer As SSBvc5Services.Manufacturer In manufacturers
                If manufacturer.DisplayName <> String.Empty Then results.Add(manufacturer.DisplayName)
            Next
        End If
        ' Vendors come first, then manufacturers, each in the order the store returned them.
        Return results.ToArray()
    End Function

    ''' <summary>
    ''' A blank name gives the store's ship-from address (key "C"); otherwise the vendor (key
    ''' "V.bvin") or manufacturer (key "M.bvin") with that display name. Nothing when none has it.
    ''' </summary>
    Public Shared Function GetShipperAddress(ByVal name As String, ByVal username As String, ByVal password As String) As ShippingAddress
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        Dim address As SSBvc5Services.Address = Nothing
        Dim result As ShippingAddress = Nothing

        ' Nothing counts as blank too, so a missing name returns the store's own address.
        If name = String.Empty Then
            ' GetStoreAddress gives an empty Address when the setting is blank, so the fields
            ' below are filled, though possibly with empty values.
            address = GetStoreAddress(token)
            result = New ShippingAddress
            result.Key = "C"
            result.EmailAddress = GetPrimaryEmail(token)
        Else
            Dim key As String = String.Empty
            ' shipper is typed Object so that vendors and manufacturers share one path. The
            ' Address and EmailAddress reads below are therefore late-bound.
            Dim shipper As Object = FindShipper(token, name, key)
            If shipper IsNot Nothing Then
                address = shipper.Address
                result = New ShippingAddress
                result.Key = key
                result.EmailAddress = shipper.EmailAddress
            End If
        End If

        ' If no shipper matched, result and address are both Nothing and Nothing is returned. If
        ' the shipper has no address, result keeps only Key and EmailAddress.
        If address IsNot Nothing Then
            result.FirstName = address.FirstName
            result.MiddleInitial = address.MiddleInitial
            result.LastName = address.LastName
            result.CompanyName = address.Company
            result.Street1 = address.Line1
            result.Street2 = address.Line2
            result.City = address.City
            ' State and country come back as the region abbreviation and country ISO code when the
            ' store knows them, and as the stored names otherwise. SetCountryAndState maps them
            ' back on update.
            result.State = GetStateAbbreviation(token, address)
            result.PostalCode = address.PostalCode
            result.Country = GetCountryCode(token, address)
            result.PhoneNumber = address.Phone
            result.FaxNumber = address.Fax
            ' Shipper addresses are always reported as commercial.
            result.IsResidential = False
        End If
        Return result
    End Function

    Public Shared Sub UpdateShipperAddress(ByVal address As ShippingAddress, ByVal username As String, ByVal password As String)
        ' All argument checks run before the login, so bad input never reaches the store.
        If address Is Nothing Then Throw New ArgumentNullException("address")
        ' Key is also compared against DBNull.Value, the form a missing value takes in a data row.
        ' Any other value must convert to String in the CType below.
        If address.Key Is Nothing OrElse address.Key Is DBNull.Value Then Throw New ArgumentNullException("address.Key")
        If username = String.Empty Then Throw New ArgumentNullException("username")
        If password = String.Empty Then Throw New ArgumentNullException("password")

        ' The first key part selects the target, ignoring case: C the store, V a vendor, M a
        ' manufacturer, followed by its bvin.
        Dim key As String = CType(address.Key, String)
        ' Only the first dot splits the key: "V.abc.def" gives kind "V" and bvin "abc.def". A key
        ' with no dot is all kind, as in "C".
        Dim separator As Integer = key.IndexOf("."c)
        Dim kind As String = key
        Dim bvin As String = String.Empty
        If separator > -1 Then
            kind = key.Substring(0, separator)
            bvin = key.Substring(separator + 1)
        End If

        ' The key's kind is checked only after login and address conversion. So an invalid kind
        ' still costs those store calls before it throws.
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        ' A fresh Address is built from the desk's fields. Fields not copied here keep a new
        ' Address's defaults, except WebSiteUrl, which is restored below from the stored address.
        Dim newAddress As New SSBvc5Services.Address
        newAddress.FirstName = address.FirstName
        newAddress.MiddleInitial = address.MiddleInitial
        newAddress.LastName = address.LastName
        newAddress.Company = address.CompanyName
        newAddress.Line1 = address.Street1
        newAddress.Line2 = address.Street2
        newAddress.City = address.City
        newAddress.PostalCode = address.PostalCode
        newAddress.Phone = address.PhoneNumber
        newAddress.Fax = address.FaxNumber
        ' Resolves the ISO code and state to the store's country and region records when it can,
        ' and otherwise keeps them as plain names.
        SetCountryAndState(token, newAddress, address.Country, address.State)

        ' Comparison is on the upper-cased kind, so "c", "v" and "m" are accepted too.
        Select Case kind.ToUpperInvariant()
            Case "C"
                ' "C" must stand alone. "C.x" is rejected because the store has only one ship-from
                ' address.
                If separator > -1 Then Throw New ArgumentException("Invalid address key.")
                ' ShippingAddress carries no web site URL, so the store's current one is kept.
                Dim current As SSBvc5Services.Address = GetStoreAddress(token)
                If current IsNot Nothing Then newAddress.WebSiteUrl = current.WebSiteUrl
                ' The address is written back as XML into the same setting GetStoreAddress reads.
                ' The True argument is passed through to Contacts_Address_ToXmlString unchanged.
                BVC5ServiceAccess.WebAppSettings_UpdateStringSetting(token, SETTING_SHIPFROMADDRESS, BVC5ServiceAccess.Contacts_Address_ToXmlString(token, newAddress, True))
                ' The store's contact email is overwritten as well. GetShipperAddress then reports
                ' it as the store address's email.
                BVC5ServiceAccess.WebAppSettings_UpdateStringSetting(token, SETTING_CONTACTEMAIL, address.EmailAddress)
            Case "V"
                ' "V" or "V." with no bvin is rejected before any lookup.
                If bvin = String.Empty Then Throw New ArgumentException("Invalid address key.")
                Dim vendor As SSBvc5Services.Vendor = BVC5ServiceAccess.Contacts_Vendor_FindByBvin(token, bvin)
                If vendor Is Nothing Then Throw New ArgumentException("Invalid address key.")
                ' The vendor's existing WebSiteUrl is carried over, because ShippingAddress cannot
                ' supply one.
                If vendor.Address IsNot Nothing Then newAddress.WebSiteUrl = vendor.Address.WebSiteUrl
                vendor.Address = newAddress
                vendor.EmailAddress = address.EmailAddress
                ' A False from Update becomes an exception, so the caller knows the change was not
                ' saved.
                If Not BVC5ServiceAccess.Contacts_Vendor_Update(token, vendor) Then Throw New ApplicationException("Contacts_Vendor_Update failed.")
            Case "M"
                ' The same rules as the vendor case apply, against the manufacturer records.
                If bvin = String.Empty Then Throw New ArgumentException("Invalid address key.")
                Dim manufacturer As SSBvc5Services.Manufacturer = BVC5ServiceAccess.Contacts_Manufacturer_FindByBvin(token, bvin)
                If manufacturer Is Nothing Then Throw New ArgumentException("Invalid address key.")
                If manufacturer.Address IsNot Nothing Then newAddress.WebSiteUrl = manufacturer.Address.WebSiteUrl
                manufacturer.Address = newAddress
                manufacturer.EmailAddress = address.EmailAddress
                If Not BVC5ServiceAccess.Contacts_Manufacturer_Update(token, manufacturer) Then Throw New ApplicationException("Contacts_Manufacturer_Update failed.")
            ' Any other kind, such as "X.123", is rejected.
            Case Else
                Throw New ArgumentException("Invalid address key.")
        End Select
    End Sub

    ''' <summary>
    ''' The store's methods are active and keyed by their bvin; every other service of the store's
    ''' shipping providers is offered as inactive with an empty key. Sorted by carrier and method.
    ''' </summary>
    Public Shared Function GetShippingMethods(ByVal username As String, ByVal password As String) As ShippingMethod()
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        Dim results As New List(Of ShippingMethod)

        ' Each store method is keyed by its bvin and marked active. Its carrier comes from
        ' GetProviderName, which is one extra store call per method.
        Dim storeMethods() As SSBvc5Services.ShippingMethod = BVC5ServiceAccess.Shipping_ShippingMethod_FindAll(token)
        If storeMethods IsNot Nothing Then
            For Each storeMethod As SSBvc5Services.ShippingMethod In storeMethods
                results.Add(New ShippingMethod(storeMethod.Bvin, GetProviderName(token, storeMethod.ShippingProviderId), RemoveTags(storeMethod.Name), True))
            Next
        End If

        ' Every provider's service codes are then listed. This offers services the store could use
        ' but has not set up as methods.
        Dim providers() As MissingBVC5Services3.ShippingProvider = BVC5ServiceAccess.Shipping_ShippingProvider_FindAll(token)
        If providers IsNot Nothing Then
            For Each provider As MissingBVC5Services3.ShippingProvider In providers
                Dim codes() As SSBvc5Services.ListItem = BVC5ServiceAccess.Shipping_ShippingProvider_ListServiceCodes(token, provider.Bvin)
                ' A provider with no code list adds nothing.
                If codes Is Nothing Then Continue For
                For Each code As SSBvc5Services.ListItem In codes
                    ' Codes with blank or whitespace-only text are skipped, since they would give
                    ' nameless methods.
                    If code.Text Is Nothing OrElse code.Text.Trim() = String.Empty Then Continue For
                    ' Provider services get an empty key and are marked inactive, which sets them
                    ' apart from the store's own methods above.
                    Dim method As New ShippingMethod(String.Empty, provider.Name, RemoveTags(code.Text), False)
                    ' Equality is carrier and method, so a service the store already uses is
                    ' listed once.
                    If Not results.Contains(method) Then results.Add(method)
                Next
            Next
        End If

        ' The sort uses ShippingMethod's own comparison, so store and provider entries are
        ' interleaved rather than grouped.
        results.Sort()
        Return results.ToArray()
    End Function

    Private Shared Function GetProviderName(ByVal token As SSBvc5Services.AuthenticationToken, ByVal providerBvin As String) As String
        ' A blank bvin (Nothing included) or an unknown provider gives an empty carrier instead of
        ' an error.
        If providerBvin = String.Empty Then Return String.Empty
        Dim provider As MissingBVC5Services3.ShippingProvider = BVC5ServiceAccess.Shipping_ShippingProvider_FindByBvin(token, providerBvin)
        If provider Is Nothing Then Return String.Empty
        Return provider.Name
    End Function

    ''' <summary>
    ''' The carrier and service of a package, from its provider and service code. Blank parts stay
    ''' blank.
    ''' </summary>
    Private Shared Sub GetCarrierAndService(ByVal token As SSBvc5Services.AuthenticationToken, ByVal providerBvin As String, ByVal serviceCode As String, ByRef carrier As String, ByRef service As String)
        ' The carrier is resolved even when the service code is blank, so a package can have a
        ' carrier with no service.
        carrier = GetProviderName(token, providerBvin)
        service = String.Empty
        ' Without a provider or a code there is nothing to match, so service stays empty.
        If providerBvin = String.Empty OrElse serviceCode = String.Empty Then Exit Sub
        Dim codes() As SSBvc5Services.ListItem = BVC5ServiceAccess.Shipping_ShippingProvider_ListServiceCodes(token, providerBvin)
        If codes Is Nothing Then Exit Sub
        For Each code As SSBvc5Services.ListItem In codes
            ' Codes are matched on Value, ignoring case, and the first match wins. No match leaves
            ' service empty, and GetNewShipmentsRow then falls back to the order's shipping method
            ' name.
            If String.Compare(code.Value, serviceCode, True) = 0 Then
                service = RemoveTags(code.Text)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The vendor (key "V.bvin") or manufacturer (key "M.bvin") with that display name, ignoring
    ''' case. Vendors are searched first, so a vendor wins when both share the name.
    ''' </summary>
    Private Shared Function FindShipper(ByVal token As SSBvc5Services.AuthenticationToken, ByVal name As String, ByRef key As String) As Object
        Dim vendors() As SSBvc5Services.Vendor = BVC5ServiceAccess.Contacts_Vendor_FindAll(token)
        If vendors IsNot Nothing Then
            For Each vendor As SSBvc5Services.Vendor In vendors
                ' The comparison ignores case under the server's current culture, so matches can
                ' depend on the culture the service runs under.
                If String.Compare(name, vendor.DisplayName, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    key = "V." & vendor.Bvin
                    Return vendor
                End If
            Next
        End If
        Dim manufacturers() As SSBvc5Services.Manufacturer = BVC5ServiceAccess.Contacts_Manufacturer_FindAll(token)
        If manufacturers IsNot Nothing Then
            For Each manufacturer As SSBvc5Services.Manufacturer In manufacturers
                If String.Compare(name, manufacturer.DisplayName, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    key = "M." & manufacturer.Bvin
                    Return manufacturer
                End If
            Next
        End If
        ' With no match, key is left as the caller passed it; GetShipperAddress passes
        ' String.Empty.
        Return Nothing
    End Function

    Private Shared Function GetStoreAddress(ByVal token As SSBvc5Services.AuthenticationToken) As SSBvc5Services.Address
        Dim xml As String = BVC5ServiceAccess.WebAppSettings_GetStringSetting(token, SETTING_SHIPFROMADDRESS)
        ' A blank setting gives a new, empty Address rather than Nothing. Whatever FromXmlString
        ' returns is passed through as it is.
        If xml = String.Empty Then Return New SSBvc5Services.Address
        Return BVC5ServiceAccess.Contacts_Address_FromXmlString(token, xml)
    End Function
#End Region

#Region "Address helpers"
    Private Shared Function GetCountryCode(ByVal token As SSBvc5Services.AuthenticationToken, ByVal address As SSBvc5Services.Address) As String
        ' Returns the ISO code when CountryBvin resolves. Otherwise it returns the free-text
        ' CountryName, so an address with no CountryBvin and CountryName "Canada" reports
        ' "Canada".
        If address.CountryBvin <> String.Empty Then
            Dim country As SSBvc5Services.Country = BVC5ServiceAccess.Content_Country_FindByBvin(token, address.CountryBvin)
            If country IsNot Nothing Then Return country.IsoCode
        End If
        Return address.CountryName
    End Function

    Private Shared Function GetStateAbbreviation(ByVal token As SSBvc5Services.AuthenticationToken, ByVal address As SSBvc5Services.Address) As String
        ' Same pattern for the state: the region's abbreviation when RegionBvin resolves,
        ' otherwise RegionName as stored.
        If address.RegionBvin <> String.Empty Then
            Dim region As SSBvc5Services.Region = BVC5ServiceAccess.Content_Region_FindByBvin(token, address.RegionBvin)
            If region IsNot Nothing Then Return region.Abbreviation
        End If
        Return address.RegionName
    End Function

    ''' <summary>
    ''' Sets country and region from an ISO country code and a state abbreviation. Values the
    ''' store does not know are kept as names only.
    ''' </summary>
    Private Shared Sub SetCountryAndState(ByVal token As SSBvc5Services.AuthenticationToken, ByVal address As SSBvc5Services.Address, ByVal countryCode As String, ByVal state As String)
        ' All four fields are reset first, so no earlier country or region survives. With an empty
        ' code, the raw code and state are kept as names only.
        address.CountryName = countryCode
        address.CountryBvin = String.Empty
        address.RegionName = state
        address.RegionBvin = String.Empty
        If countryCode = String.Empty Then Exit Sub
        ' The code is upper-cased before lookup, so "us" and "US" find the same country.
        Dim country As SSBvc5Services.Country = BVC5ServiceAccess.Content_Country_FindByISOCode(token, countryCode.ToUpperInvariant())
        ' An unknown code leaves the address with names only and no bvins. The state is then not
        ' looked up at all.
        If country Is Nothing OrElse country.Bvin = String.Empty Then Exit Sub
        address.CountryBvin = country.Bvin
        ' Once the country is found, CountryName becomes the store's display name instead of the
        ' code the desk sent.
        address.CountryName = country.DisplayName
        If state = String.Empty Then Exit Sub
        ' Regions are looked up only within the matched country, so a state abbreviation cannot
        ' select a region of another country.
        Dim regions() As SSBvc5Services.Region = BVC5ServiceAccess.Content_Region_FindByCountry(token, country.Bvin)
        If regions Is Nothing Then Exit Sub
        For Each region As SSBvc5Services.Region In regions
            ' The state matches a region's abbreviation or full name, ignoring case, so "ny"
            ' matches a region whose Abbreviation is "NY". The first match wins, and an unmatched
            ' state stays as RegionName only.
            If String.Compare(region.Abbreviation, state, True) = 0 OrElse String.Compare(region.Name, state, True) = 0 Then
                address.RegionBvin = region.Bvin
                address.RegionName = region.Name
                Exit For
            End If
        Next
    End Sub

    Private Shared Function GetFullName(ByVal firstname As String, ByVal mi As String, ByVal lastname As String) As String
        Dim result As String = String.Empty
        ' Empty parts are left out: ("First", "M", "Last") gives "First M. Last".
        If firstname <> String.Empty Then result &= firstname & " "
        If mi <> String.Empty Then result &= mi & ". "
        ' The last name is always appended, so ("First", "", "") gives "First " with a trailing
        ' space.
        Return result & lastname
    End Function
#End Region

#Region "Shipment retrieval"
    Public Shared Function SendReceiveShipments(ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions, ByVal username As String, ByVal password As String) As ShipperDataset
        ' One login token serves all three steps. If changes is Nothing, both processing steps
        ' return at once and GetNewShipments starts from an empty dataset.
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        ' Resolved conflicts are written first and the conflict table is cleared; ProcessUpdates
        ' then adds this round's conflicts, and the new shipments come last.
        ProcessConflictResolutions(token, changes, options)
        ProcessUpdates(token, changes, options)
        Return GetNewShipments(token, changes, options)
    End Function

    Public Shared Function ShipFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions, ByVal username As String, ByVal password As String) As ShipperDataset
        ' Unlike SendReceiveShipments, this requires both arguments and returns no new shipments.
        ' It only writes the desk's stage-4 shipments.
        If shipments Is Nothing Then Throw New ArgumentNullException("shipments")
        If options Is Nothing Then Throw New ArgumentNullException("options")
        Dim token As SSBvc5Services.AuthenticationToken = Login(username, password)
        ' Each processed row is deleted on success or leaves a row in ShipmentConflicts.
        ProcessUpdates(token, shipments, options)
        ' Rows that succeeded were deleted and conflicts were added, so GetChanges returns exactly
        ' those.
        Return DirectCast(shipments.GetChanges, ShipperDataset)
    End Function

    ''' <summary>
    ''' Every placed order that is not fully shipped gives one shipment for each of its unshipped
    ''' packages. Items that no package holds yet are first put into the packages the store
    ''' suggests, which are added to the order.
    ''' </summary>
    Private Shared Function GetNewShipments(ByVal token As SSBvc5Services.AuthenticationToken, ByVal source As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Dim result As New ShipperDataset
        If source Is Nothing Then source = New ShipperDataset
        ' Runs before any shipment row is added to result.
        Utility.PrepareShipperDataset(source, result, GetStoreName(token))

        Dim orders As New List(Of SSBvc5Services.Order)
        ' Two searches run, one for unshipped orders and one for partially shipped orders, and
        ' their results are concatenated. Only placed orders are requested; the other criteria are
        ' set to blank text, Unknown payment status and a MinValue to MaxValue date range.
        For Each status As SSBvc5Services.OrderShippingStatus In New SSBvc5Services.OrderShippingStatus() {SSBvc5Services.OrderShippingStatus.Unshipped, SSBvc5Services.OrderShippingStatus.PartiallyShipped}
            Dim criteria As New SSBvc5Services.OrderSearchCriteria
            criteria.IsPlaced = True
            criteria.ShippingStatus = status
            criteria.PaymentStatus = SSBvc5Services.OrderPaymentStatus.Unknown
            criteria.StatusCode = String.Empty
            criteria.Keyword = String.Empty
            criteria.OrderNumber = String.Empty
            criteria.StartDate = Date.MinValue
            criteria.EndDate = Date.MaxValue
            Dim found() As SSBvc5Services.Order = BVC5ServiceAccess.Orders_Order_FindByCriteria(token, criteria)
            If found IsNot Nothing Then orders.AddRange(found)
        Next

        ' The ship-from address and email are read once and shared by every shipment built in this
        ' call.
        Dim shipFrom As SSBvc5Services.Address = GetStoreAddress(token)
        Dim shipFromEmail As String = GetPrimaryEmail(token)

        For Each order As SSBvc5Services.Order In orders
            ' Cancelled orders are skipped before any call for their items.
            If IsCancelled(order) Then Continue For
            Try
                Dim lineItems() As SSBvc5Services.LineItem = BVC5ServiceAccess.Orders_LineItem_FindByOrderId(token, order.Bvin)
                ' Orders without line items produce no shipments.
                If lineItems Is Nothing OrElse lineItems.Length = 0 Then Continue For

                Dim packages As PackageList = GetPackages(token, order)
                Dim unpackaged As Boolean = False
                For Each lineItem As SSBvc5Services.LineItem In lineItems
                    ' A line item counts as unpackaged when its quantity exceeds what the existing
                    ' packages hold: quantity 3 with 2 already packaged sets the flag.
                    If lineItem.Quantity > packages.GetTotalQuantity(lineItem) Then unpackaged = True
                Next
                If unpackaged Then
                    ' The store's suggested packages are added to the order itself, so downloading
                    ' changes store data. A failed add goes to the catch below and skips this
                    ' order, and packages already added stay.
                    Dim suggested() As SSBvc5Services.Package = BVC5ServiceAccess.Orders_Order_FindSuggestedPackages(token, order)
                    If suggested IsNot Nothing Then
                        For Each suggestion As SSBvc5Services.Package In suggested
                            If Not BVC5ServiceAccess.Orders_Order_AddPackage(token, order, suggestion) Then Throw New ApplicationException("Orders_Order_AddPackage failed.")
                        Next
                        ' The list is read again so it includes the packages just added.
                        packages = GetPackages(token, order)
                    End If
                End If

                Dim shipments As New ShipmentList
                For Each package As SSBvc5Services.Package In packages.Values
                    ' Shipped packages are skipped, so a partially shipped order yields shipments
                    ' only for its remaining packages.
                    If package.HasShipped Then Continue For
                    Dim shipment As ShipperDataset.ShipmentsRow = GetNewShipmentsRow(token, result, order, package, shipFrom, shipFromEmail)
                    result.Shipments.AddShipmentsRow(shipment)
                    ' shipments maps each package bvin to its row, and AddItem receives the row
                    ' through that map.
                    shipments.Add(package.Bvin, shipment)
                    If package.Items Is Nothing Then Continue For
                    For Each packageItem As SSBvc5Services.PackageItem In package.Items
                        For Each lineItem As SSBvc5Services.LineItem In lineItems
                            ' Package items are joined to line items by bvin, ignoring case. A
                            ' package item with no matching line item is dropped from the
                            ' shipment.
                            If String.Compare(packageItem.LineItemBvin, lineItem.Bvin, True) = 0 Then
                                AddItem(token, result, shipments(package.Bvin), lineItem, packageItem)
                                Exit For
                            End If
                        Next
                    Next
                Next
            Catch ex As Exception
                ' One order that can not be read does not stop the others.
                BVC5ServiceAccess.Metrics_LogEvent(token, GetProductName(), String.Format("Order {0} was not downloaded: {1}", order.OrderNumber, ex.Message), SSBvc5Services.EventLogSeverity.Warning)
            End Try
        Next
        ' The result holds only new shipments. Rows that failed were logged and left out.
        Return result
    End Function

    Private Shared Function GetPackages(ByVal token As SSBvc5Services.AuthenticationToken, ByVal order As SSBvc5Services.Order) As PackageList
        ' Packages are keyed by their bvin. GetNewShipments uses GetTotalQuantity on this list to
        ' find unpackaged items.
        Dim packages As New PackageList
        Dim found() As SSBvc5Services.Package = BVC5ServiceAccess.Orders_Order_FindPackages(token, order)
        If found IsNot Nothing Then
            For Each package As SSBvc5Services.Package In found
                packages.Add(package.Bvin, package)
            Next
        End If
        Return packages
    End Function

    Private Shared Function IsCancelled(ByVal order As SSBvc5Services.Order) As Boolean
        ' Either the status name or the status code equal to "Cancelled", ignoring case, marks the
        ' order as cancelled.
        Return String.Compare(order.StatusName, "Cancelled", True) = 0 OrElse String.Compare(order.StatusCode, "Cancelled", True) = 0
    End Function

    Private Shared Sub AddItem(ByVal token As SSBvc5Services.AuthenticationToken, ByVal data As ShipperDataset, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal lineItem As SSBvc5Services.LineItem, ByVal packageItem As SSBvc5Services.PackageItem)
        ' The item row is added before its attribute rows, which take their ItemID from it.
        Dim item As ShipperDataset.ItemsRow = GetNewItemsRow(token, data, shipment, lineItem, packageItem)
        data.Items.AddItemsRow(item)

        If lineItem.Modifiers IsNot Nothing Then
            For Each modifier As SSBvc5Services.LineItemModifier In lineItem.Modifiers
                ' Each modifier becomes one attribute row with zero value and weight adjustments,
                ' so modifiers never change the item's value or weight.
                Dim attribute As ShipperDataset.ItemAttributesRow = data.ItemAttributes.NewItemAttributesRow
                attribute.ItemID = item.ItemID
                attribute.Name = RemoveTags(modifier.ModifierName)
                attribute.Value = RemoveTags(modifier.ModifierValue)
                attribute.ItemValueAdjustment = 0
                attribute.ItemWeightAdjustment = 0
                data.ItemAttributes.AddItemAttributesRow(attribute)
            Next
        End If

        ' Shipment totals add up item by item from the zero start set in GetNewShipmentsRow.
        shipment.ShipmentQuantity += item.ShipmentQuantity
        ' Value and weight are per unit, multiplied by the quantity in this package: 2 units
        ' valued 10 weighing 1.5 add 20 to value and 3 to weight.
        shipment.ShipmentValue += (item.ShipmentQuantity * item.Value)
        shipment.ShipmentWeight += (item.ShipmentQuantity * item.Weight)
    End Sub

    Private Shared Function GetNewItemsRow(ByVal token As SSBvc5Services.AuthenticationToken, ByVal data As ShipperDataset, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal lineItem As SSBvc5Services.LineItem, ByVal packageItem As SSBvc5Services.PackageItem) As ShipperDataset.ItemsRow
        Dim result As ShipperDataset.ItemsRow = data.Items.NewItemsRow
        Dim product As SSBvc5Services.Product = lineItem.AssociatedProduct

        ' The item links to its shipment by StoreShipmentID, which is the package bvin.
        result.StoreShipmentID = shipment.StoreShipmentID
        result.ShipmentIsBackorder = False
        result.Code = lineItem.ProductSku
        ' The code falls back to the product id when the sku is blank, and below, the name falls
        ' back to the code.
        If result.Code = String.Empty Then result.Code = lineItem.ProductId
        result.Name = RemoveTags(lineItem.ProductName)
        If result.Name = String.Empty Then result.Name = result.Code
        ' Price is what the customer paid; Value is the current catalog price when the product is
        ' known.
        result.Price = lineItem.AdjustedPrice
        ' Quantity is the line's ordered amount and ShipmentQuantity is the amount in this
        ' package. An item split across two packages has the same Quantity in both.
        result.Quantity = Convert.ToInt32(lineItem.Quantity)
        result.ShipmentQuantity = Convert.ToInt32(packageItem.Quantity)
        result.BackorderShipmentQuantity = 0
        result.DropShipper = String.Empty
        ' Without an associated product, Value falls back to the paid price, and cost, dimensions
        ' and weight are zero. Such an item adds nothing to the shipment's weight.
        If product Is Nothing Then
            result.Cost = 0
            result.Value = lineItem.AdjustedPrice
            result.Height = 0
            result.Length = 0
            result.Width = 0
            result.Weight = 0
        Else
            result.Cost = product.SiteCost
            result.Value = product.SitePrice
            result.Height = product.ShippingHeight
            result.Length = product.ShippingLength
            result.Width = product.ShippingWidth
            result.Weight = product.ShippingWeight
            ' Drop-shipped items carry the vendor's or manufacturer's display name, the names that
            ' GetDropShippers lists.
            Select Case product.ShippingMode
                Case SSBvc5Services.ShippingMode.ShipFromVendor
                    ' A blank vendor id or an unknown vendor leaves DropShipper empty.
                    If product.VendorId <> String.Empty Then
                        Dim vendor As SSBvc5Services.Vendor = BVC5ServiceAccess.Contacts_Vendor_FindByBvin(token, product.VendorId)
                        If vendor IsNot Nothing Then result.DropShipper = vendor.DisplayName
                    End If
                Case SSBvc5Services.ShippingMode.ShipFromManufacturer
                    ' The same rule applies to the manufacturer.
                    If product.ManufacturerId <> String.Empty Then
                        Dim manufacturer As SSBvc5Services.Manufacturer = BVC5ServiceAccess.Contacts_Manufacturer_FindByBvin(token, product.ManufacturerId)
                        If manufacturer IsNot Nothing Then result.DropShipper = manufacturer.DisplayName
                    End If
            End Select
        End If
        Return result
    End Function

    Private Shared Function GetNewShipmentsRow(ByVal token As SSBvc5Services.AuthenticationToken, ByVal data As ShipperDataset, ByVal order As SSBvc5Services.Order, ByVal package As SSBvc5Services.Package, ByVal shipFrom As SSBvc5Services.Address, ByVal shipFromEmail As String) As ShipperDataset.ShipmentsRow
        Dim result As ShipperDataset.ShipmentsRow = data.Shipments.NewShipmentsRow

        ' The package bvin is the shipment's id; every update finds the package by it.
        result.StoreShipmentID = package.Bvin
        result.ShipmentIsBackorder = False
        ' Order time is converted to UTC for the dataset.
        result.OrderDate = order.TimeOfOrder.ToUniversalTime
        result.OrderID = order.Bvin
        result.OrderNumber = order.OrderNumber
        result.OrderIsVoid = False
        ' Anything short of paid counts as payment pending. PostProcessShipment reads it back.
        result.PaymentIsPending = (order.PaymentStatus <> SSBvc5Services.OrderPaymentStatus.Paid AndAlso order.PaymentStatus <> SSBvc5Services.OrderPaymentStatus.Overpaid)
        ' Instructions are copied from the order, so every package of the order carries them.
        result.ShipmentInstructions = order.Instructions
        result.ShipmentIsPending = True
        result.ShipmentIsVoid = False

        Dim carrier As String = String.Empty
        Dim service As String = String.Empty
        ' Carrier and service come from the package itself, so each package of an order can
        ' differ.
        GetCarrierAndService(token, package.ShippingProviderId, package.ShippingProviderServiceCode, carrier, service)
        result.ShipmentCarrier = carrier
        ' With no matching service code, the order's shipping method name, stripped of tags,
        ' stands in.
        If service = String.Empty Then service = RemoveTags(order.ShippingMethodDisplayName)
        result.ShipmentMethod = service

        ' ShipmentPrice adds OrderDiscounts to SubTotal, and the discount is also reported on its
        ' own. Shipping is the package's estimate, but handling, tax and total are whole-order
        ' figures, so an order split into several packages repeats them on every shipment.
        result.ShipmentPrice = order.SubTotal + order.OrderDiscounts
        result.ShipmentPriceDiscount = order.OrderDiscounts
        result.ShipmentShippingCharge = package.EstimatedShippingCost
        result.ShipmentHandlingCharge = order.HandlingTotal
        result.ShipmentTaxCharge = order.TaxTotal
        result.ShipmentTotalCharge = order.GrandTotal
        ' Each package is one shipment, so the count is fixed at 1.
        result.ShipmentNumberOfPackages = 1
        ' Quantity, value and weight start at zero; AddItem accumulates them.
        result.ShipmentQuantity = 0
        result.ShipmentValue = 0
        result.ShipmentWeight = 0

        ' GetStoreAddress never returns Nothing for a blank setting. This check guards the value
        ' FromXmlString returns.
        If shipFrom IsNot Nothing Then
            result.ShipFromCompany = shipFrom.Company
            result.ShipFromAttention = GetFullName(shipFrom.FirstName, shipFrom.MiddleInitial, shipFrom.LastName)
            result.ShipFromAddress1 = shipFrom.Line1
            result.ShipFromAddress2 = shipFrom.Line2
            result.ShipFromCity = shipFrom.City
            result.ShipFromState = GetStateAbbreviation(token, shipFrom)
            result.ShipFromZip = shipFrom.PostalCode
            result.ShipFromCountry = GetCountryCode(token, shipFrom)
            result.ShipFromPhone = shipFrom.Phone
            result.ShipFromFax = shipFrom.Fax
        End If
        ' The email is set even when the address is missing.
        result.ShipFromEmail = shipFromEmail

        Dim shipTo As SSBvc5Services.Address = order.ShippingAddress
        If shipTo IsNot Nothing Then
            result.ShipToCompany = shipTo.Company
            result.ShipToAttention = GetFullName(shipTo.FirstName, shipTo.MiddleInitial, shipTo.LastName)
            result.ShipToAddress1 = shipTo.Line1
            result.ShipToAddress2 = shipTo.Line2
            result.ShipToCity = shipTo.City
            result.ShipToState = GetStateAbbreviation(token, shipTo)
            result.ShipToZip = shipTo.PostalCode
            result.ShipToCountry = GetCountryCode(token, shipTo)
            result.ShipToPhone = shipTo.Phone
            result.ShipToFax = shipTo.Fax
            ' Residential comes from the customer's shipping address. Shipper addresses, by
            ' contrast, are always reported as commercial.
            result.ShipToIsResidential = shipTo.Residential
        End If
        ' Ship-to and bill-to both use the order's user email.
        result.ShipToEmail = order.UserEmail

        Dim billTo As SSBvc5Services.Address = order.BillingAddress
        If billTo IsNot Nothing Then
            result.BillToCompany = billTo.Company
            result.BillToAttention = GetFullName(billTo.FirstName, billTo.MiddleInitial, billTo.LastName)
            result.BillToAddress1 = billTo.Line1
            result.BillToAddress2 = billTo.Line2
            result.BillToCity = billTo.City
            result.BillToState = GetStateAbbreviation(token, billTo)
            result.BillToZip = billTo.PostalCode
            result.BillToCountry = GetCountryCode(token, billTo)
            result.BillToPhone = billTo.Phone
            result.BillToFax = billTo.Fax
        End If
        result.BillToEmail = order.UserEmail

        ' Every new shipment asks for notification and insurance; the order carries no setting for
        ' either.
        result.ShipNotificationIsRequested = True
        result.ShipmentIsInsured = True
        Return result
    End Function
#End Region

#Region "Shipment updates"
    Private Shared Sub ProcessConflictResolutions(ByVal token As SSBvc5Services.AuthenticationToken, ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        ' A Nothing dataset means no conflicts to resolve.
        If changes Is Nothing Then Exit Sub
        Dim resolvedShipments As New ShipperDataset
        Try
            ' Conflicts set back to None at stage 4 are reapplied without verification.
            For Each row As ShipperDataset.ShipmentConflictsRow In changes.ShipmentConflicts.Select(String.Format("ConflictType = {0} AND StageID = 4", Convert.ToInt32(ShipperServiceBase.ConflictType.None)))
                Try
                    ' The conflict row's values are copied by position into a Shipments row of a
                    ' scratch dataset so that UpdateShipment can take it. The two tables' columns
                    ' must line up by position.
                    Dim shipment As ShipperDataset.ShipmentsRow = DirectCast(resolvedShipments.Shipments.Rows.Add(row.ItemArray), ShipperDataset.ShipmentsRow)
                    ' No VerifyShipmentForUpdate call here: these conflicts were resolved by the
                    ' user, so the store is overwritten with the desk's values.
                    UpdateShipment(token, shipment)
                Catch ex As Exception
                    ' failed, ignore this row
                End Try
            Next
            ' Every conflict row is cleared; the table then holds only this round's conflicts.
            changes.ShipmentConflicts.Clear()
        Finally
            ' The scratch dataset is disposed even if the Select or Clear throws.
            resolvedShipments.Dispose()
        End Try
    End Sub

    Private Shared Sub ProcessUpdates(ByVal token As SSBvc5Services.AuthenticationToken, ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        If changes Is Nothing Then Exit Sub
        ' Only rows at StageID 4 are sent to the store; rows at other stages stay in the dataset
        ' untouched.
        For Each shipmentUpdate As ShipperDataset.ShipmentsRow In changes.Shipments.Select("StageID=4")
            Try
                ' Verification throws the typed exceptions handled below before anything is
                ' written, so UpdateShipment runs only for a shipment that passed.
                VerifyShipmentForUpdate(token, shipmentUpdate)
                UpdateShipment(token, shipmentUpdate)
                ' The row is copied to ShipmentUpdates only after the store write succeeded, and
                ' before PostProcessShipment. That step logs its failures instead of throwing, so
                ' every written shipment is recorded.
                changes.ShipmentUpdates.Rows.Add(shipmentUpdate.ItemArray)
                PostProcessShipment(token, shipmentUpdate, options)
                ' delete successfully updated row
                shipmentUpdate.Delete()
            Catch cancExc As OrderCancelledException
                ' The conflict type is set on the source row before its values are copied, so the
                ' new conflict row carries it too.
                cancExc.Shipment.ConflictType = ShipperServiceBase.ConflictType.OrderCancelled
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(cancExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                ' The conflict reports the order as void and clears carrier, method, tracking and
                ' ship date.
                row.OrderIsVoid = True
                row.ShipmentCarrier = String.Empty
                row.ShipmentMethod = String.Empty
                row.ShipmentTrackingNumber = String.Empty
                row.SetShipmentShipDateNull()
                row.ShipmentIsPending = False
                row.ConflictText = "The order for this shipment was cancelled."
            Catch servExc As ShipmentStatusMismatchException
                ' The conflict row shows what the store holds rather than what the desk sent.
                servExc.Shipment.ConflictType = ShipperServiceBase.ConflictType.ShipmentStatusChanged
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(servExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                ' A status mismatch never reports the order as void.
                row.OrderIsVoid = False
                row.ShipmentCarrier = servExc.ShipmentCarrier
                row.ShipmentMethod = servExc.ShipmentMethod
                row.ShipmentTrackingNumber = servExc.ShipmentTrackingNumber
                row.ShipmentShipDate = servExc.ShipmentShipDate
                row.ShipmentIsPending = servExc.ShipmentIsPending
                row.ConflictText = "The shipment status in the store has changed since you last updated."
            Catch unkExc As UnknownShipmentIDException
                ' The conflict text below names the recipient, place and tracking number, so the
                ' user can find the shipment whose id was not found.
                unkExc.Shipment.ConflictType = ShipperServiceBase.ConflictType.NoMatchingShipment
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(unkExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.ConflictText = String.Format("The shipment to {0} in {1}, {2} with tracking number {3} was not found. The shipment id [{4}] does not match any shipment in the store.", _
                    unkExc.Shipment.ShipToAttention, unkExc.Shipment.ShipToCity, unkExc.Shipment.ShipToState, _
                    unkExc.Shipment.ShipmentTrackingNumber, unkExc.Shipment.StoreShipmentID)
            Catch ex As Exception
                ' Any other failure, including the wrapped exception from UpdateShipment, becomes
                ' an Unknown conflict with the exception message as its text. The source row is
                ' not deleted.
                shipmentUpdate.ConflictType = ShipperServiceBase.ConflictType.Unknown
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(shipmentUpdate.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.ConflictText = ex.Message
            End Try
        Next
    End Sub

    Private Shared Sub VerifyShipmentForUpdate(ByVal token As SSBvc5Services.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow)
        ' correct for nulls
        If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False
        ' The nulls are filled in on the row itself, so the conflict rows copied from it later
        ' carry these values.
        If shipment.IsShipmentTrackingNumberNull Then shipment.ShipmentTrackingNumber = String.Empty

        Dim package As SSBvc5Services.Package = BVC5ServiceAccess.Shipping_Package_FindByBvin(token, shipment.StoreShipmentID)
        ' The package found must carry the same bvin, ignoring case; otherwise the id counts as
        ' unknown.
        If package Is Nothing OrElse String.Compare(package.Bvin, shipment.StoreShipmentID, True) <> 0 Then Throw New UnknownShipmentIDException(shipment)
        Dim order As SSBvc5Services.Order = BVC5ServiceAccess.Orders_Order_FindByBvin(token, package.OrderId)
        ' A package whose order is missing or has an empty bvin is also reported as an unknown
        ' shipment.
        If order Is Nothing OrElse order.Bvin = String.Empty Then Throw New UnknownShipmentIDException(shipment)

        ' A cancelled order passes only when the desk has voided the shipment too.
        If IsCancelled(order) Then
            If shipment.ShipmentIsVoid Then Exit Sub
            ' A live shipment for a cancelled order becomes an OrderCancelled conflict, and
            ' nothing is written.
            Throw New OrderCancelledException(shipment)
        End If

        ' Only a package the store already shipped can disagree with the desk.
        If Not package.HasShipped Then Exit Sub
        ' A Nothing tracking number is treated as empty, so the comparisons below do not fail.
        Dim storeTracking As String = package.TrackingNumber
        If storeTracking Is Nothing Then storeTracking = String.Empty
        Dim storeCarrier As String = String.Empty
        Dim storeMethod As String = String.Empty
        ' The store's carrier and method are resolved as for new shipments, so they are comparable
        ' with the names GetNewShipmentsRow gave the desk.
        GetCarrierAndService(token, package.ShippingProviderId, package.ShippingProviderServiceCode, storeCarrier, storeMethod)
        Dim storeShipDate As DateTime = package.ShipDate
        ' Without a store tracking number, the store's ship date is set to MinValue, so the date
        ' check below is skipped.
        If storeTracking = String.Empty Then storeShipDate = DateTime.MinValue

        If shipment.ShipmentIsVoid Then
            ' For a voided desk shipment only the tracking number is checked.
            If String.Compare(shipment.ShipmentTrackingNumber, storeTracking, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                Throw New ShipmentStatusMismatchException(shipment, storeCarrier, False, storeMethod, storeShipDate, storeTracking)
            End If
        Else
            ' A carrier mismatch counts only when both sides name a carrier. An empty carrier on
            ' either side passes.
            If shipment.ShipmentCarrier <> String.Empty AndAlso storeCarrier <> String.Empty AndAlso _
                String.Compare(shipment.ShipmentCarrier, storeCarrier, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                Throw New ShipmentStatusMismatchException(shipment, storeCarrier, False, storeMethod, storeShipDate, storeTracking)
            End If
            ' A store package with no tracking number accepts any tracking number from the desk.
            If storeTracking <> String.Empty AndAlso _
                String.Compare(shipment.ShipmentTrackingNumber, storeTracking, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                Throw New ShipmentStatusMismatchException(shipment, storeCarrier, False, storeMethod, storeShipDate, storeTracking)
            End If
            ' Only the calendar date is compared.
            If storeShipDate <> DateTime.MinValue AndAlso Not shipment.IsShipmentShipDateNull AndAlso shipment.ShipmentShipDate.Date <> storeShipDate.Date Then
                Throw New ShipmentStatusMismatchException(shipment, storeCarrier, False, storeMethod, storeShipDate, storeTracking)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the shipment to its package: shipped with tracking number and ship date, or, for a
    ''' voided shipment, unshipped with the tracking cleared. A note goes on the order and the
    ''' order's shipping status is evaluated again.
    ''' </summary>
    Private Shared Sub UpdateShipment(ByVal token As SSBvc5Services.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow)
        Try
            ' Repeats the null handling because this is also called from
            ' ProcessConflictResolutions without verification.
            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False

            Dim package As SSBvc5Services.Package = BVC5ServiceAccess.Shipping_Package_FindByBvin(token, shipment.StoreShipmentID)
            ' The error inside this Try is rewrapped by the catch below, which names the package.
            If package Is Nothing Then Throw New ApplicationException("The package is missing.")
            Dim order As SSBvc5Services.Order = BVC5ServiceAccess.Orders_Order_FindByBvin(token, package.OrderId)
            If order Is Nothing Then Throw New ApplicationException("The order is missing.")

            If shipment.ShipmentIsVoid Then
                ' Voiding clears tracking and marks the package unshipped through Package_Update.
                ' Shipping below goes through Package_Ship instead.
                package.TrackingNumber = String.Empty
                package.HasShipped = False
                If Not BVC5ServiceAccess.Shipping_Package_Update(token, package) Then Throw New ApplicationException("Shipping_Package_Update failed.")
                AddOrderNote(token, order, String.Format("{0}: Package ID #{1} marked as unshipped and tracking cleared.", GetProductName, package.Bvin))
            Else
                ' A null tracking number is written as empty.
                If shipment.IsShipmentTrackingNumberNull Then package.TrackingNumber = String.Empty Else package.TrackingNumber = shipment.ShipmentTrackingNumber
                ' With no ship date from the desk, the current time is used.
                If shipment.IsShipmentShipDateNull Then package.ShipDate = DateTime.Now Else package.ShipDate = shipment.ShipmentShipDate
                If Not BVC5ServiceAccess.Shipping_Package_Ship(token, package) Then Throw New ApplicationException("Shipping_Package_Ship failed.")
                AddOrderNote(token, order, String.Format("{0}: Package ID #{1} marked as shipped and tracking updated.", GetProductName, package.Bvin))
            End If

            ' The package changed the order's shipping status.
            order = BVC5ServiceAccess.Orders_Order_FindByBvin(token, package.OrderId)
            ' The order is read again after the package write, so the shipping status is evaluated
            ' on current data before it is saved. A False from Update throws and is wrapped below.
            order.ShippingStatus = BVC5ServiceAccess.Orders_Order_EvaluateShippingStatus(token, order)
            If Not BVC5ServiceAccess.Orders_Order_Update(token, order) Then Throw New ApplicationException("Orders_Order_Update failed.")
        Catch ex As Exception
            ' The message names the package so conflict text can point to it.
            Throw New ApplicationException(String.Format("Can not update package {0}.", shipment.StoreShipmentID), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Payment and customer email after a shipment was written. Failures are logged, never
    ''' thrown: the shipment is already in the store.
    ''' </summary>
    Private Shared Sub PostProcessShipment(ByVal token As SSBvc5Services.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal options As SendReceiveOptions)
        Try
            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False
            ' The package and order are read again here; UpdateShipment's copies are not passed
            ' in.
            Dim package As SSBvc5Services.Package = BVC5ServiceAccess.Shipping_Package_FindByBvin(token, shipment.StoreShipmentID)
            Dim order As SSBvc5Services.Order = Nothing
            If package IsNot Nothing Then order = BVC5ServiceAccess.Orders_Order_FindByBvin(token, package.OrderId)
            If order Is Nothing Then
                ' A missing order is logged as a warning, and the shipment stays written.
                BVC5ServiceAccess.Metrics_LogEvent(token, GetProductName, "Can not post process shipment because the order could not be retrieved.", SSBvc5Services.EventLogSeverity.Warning)
                Exit Sub
            End If

            ' Payment is collected only when the desk says it is no longer pending.
            If Not shipment.ShipmentIsVoid AndAlso options.UpdatePaymentStatus AndAlso Not shipment.IsPaymentIsPendingNull() AndAlso Not shipment.PaymentIsPending Then
                Try
                    ' An order already paid or overpaid is left alone.
                    If order.PaymentStatus <> SSBvc5Services.OrderPaymentStatus.Paid AndAlso order.PaymentStatus <> SSBvc5Services.OrderPaymentStatus.Overpaid Then
                        Dim summary As SSBvc5Services.OrderPaymentSummary = BVC5ServiceAccess.Orders_Order_PaymentSummary(token, order)
                        ' Only a positive amount due is charged, for the full amount, as one
                        ' payment named after GetProductName.
                        If summary IsNot Nothing AndAlso summary.AmountDue > 0 Then
                            Dim payment As New SSBvc5Services.OrderPayment
                            payment.OrderID = order.Bvin
                            payment.AuditDate = DateTime.Now
                            payment.AmountCharged = summary.AmountDue
                            payment.PaymentMethodName = GetProductName()
                            payment.Note = String.Format("Charged when package {0} shipped.", package.Bvin)
                            BVC5ServiceAccess.Orders_Order_AddPayment(token, order, payment)
                        End If
                        ' The order is read again so the payment evaluation sees the payment just
                        ' added. The Update result is not checked.
                        order = BVC5ServiceAccess.Orders_Order_FindByBvin(token, order.Bvin)
                        order.PaymentStatus = BVC5ServiceAccess.Orders_Order_EvaluatePaymentStatus(token, order)
                        BVC5ServiceAccess.Orders_Order_Update(token, order)
                        ' The note records the newly evaluated payment status.
                        AddOrderNote(token, order, String.Format("{0}: Order payment status changed to {1}.", GetProductName, order.PaymentStatus))
                    End If
                Catch ex As Exception
                    ' ignore errors with payment and move on
                End Try
            End If

            ' Voided shipments never send customer email, whatever the options say.
            If Not shipment.ShipmentIsVoid AndAlso options.SendCustomerEmail Then
                ' The email template is looked up beside the service; outside a request, in the
                ' current directory.
                Dim directoryForConfig As String = Environment.CurrentDirectory
                Try
                    ' Outside a request HttpContext.Current is Nothing. The exception is swallowed
                    ' and the current directory remains the default.
                    directoryForConfig = HttpContext.Current.Request.MapPath(".")
                Catch ex As Exception
                End Try
                Dim helper As New EmailHelper(token)
                ' EmailHelper receives the package bvin, False and the directory as one argument
                ' array, using the same token.
                helper.SendEmail(New Object() {shipment.StoreShipmentID, False, directoryForConfig})
            End If
        Catch ex As Exception
            ' Any other failure is logged as an error and never thrown, so the caller still
            ' deletes the written row.
            BVC5ServiceAccess.Metrics_LogEvent(token, GetProductName, "An error occurred while post processing the shipment: " & ex.Message, SSBvc5Services.EventLogSeverity.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Notes are best effort: a failure never aborts the update that called it.
    ''' </summary>
    Public Shared Sub AddOrderNote(ByVal token As SSBvc5Services.AuthenticationToken, ByVal order As SSBvc5Services.Order, ByVal message As String)
        Try
            ' Every note is private, stamped with the server's current time and linked by order
            ' bvin.
            Dim note As New SSBvc5Services.OrderNote
            note.OrderID = order.Bvin
            note.AuditDate = DateTime.Now
            note.Note = message
            note.NoteType = SSBvc5Services.OrderNoteType.Private
            ' Any exception from the note call is swallowed, so UpdateShipment and
            ' PostProcessShipment continue without the note.
            BVC5ServiceAccess.Orders_Order_AddNote(token, order, note)
        Catch ex As Exception
            ' fail silently
        End Try
    End Sub
#End Region
End Class
End Namespace
