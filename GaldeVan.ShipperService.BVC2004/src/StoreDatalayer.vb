Imports System.Configuration
Imports System.Web
Imports System.Web.Services.Protocols
Imports GaldeVan.ShipperService
Imports GaldeVan.ShipperService.Config
Imports GaldeVan.ShipperService.BVC2004.BVC2004Services2

#Region "Private Types"
Partial Public Class StoreDatalayer
    Inherits StoreDatalayerBase
#Region "Private enumerations"
    ''' <summary>
    ''' Numeric order StatusCode values as stored in bvc_Order. VerifyShipmentForUpdate switches on
    ''' them: it checks InProcess and Completed orders in detail, treats Cancelled like the bare
    ''' codes 100, 200 and 999, and rejects ShoppingCart.
    ''' </summary>
    Private Enum BVC_OrderStatus
        Cancelled = -1
        ShoppingCart = 1
        InProcess = 2
        Completed = 3
    End Enum
    Private Enum BVC_OrderItemStatus
        Cancelled = -1
        InProcess = 1
        Shipped = 2
        BackOrdered = 3
    End Enum
    ''' <summary>
    ''' GetDropShippers writes these values as literals in its SQL: DropShipMode=2 selects vendor
    ''' products (FromVendor) and DropShipMode=3 selects manufacturer products (FromManufacturer).
    ''' </summary>
    Private Enum BVC_DropShipMode
        FromStore = 1
        FromVendor = 2
        FromManufacturer = 3
    End Enum
    Private Enum BVC_PaymentStatus
        [Unpaid] = 20
        [Paid] = 30
    End Enum
#End Region
#Region "Private constants"
#End Region
#Region "Private variables"
    ''' <summary>
    ''' Shared cache filled by GetConnectionString. An empty value means the setting has not yet
    ''' been read successfully, so a failed read is tried again on the next call.
    ''' </summary>
    Private Shared _connectionString As String = String.Empty
    ''' <summary>
    ''' Shared cache filled by GetProductName from the assembly's product attribute. It stays empty
    ''' when that attribute is absent, and the scan then repeats on every call.
    ''' </summary>
    Private Shared _productName As String = String.Empty
#End Region
#Region "Private methods"
#Region "Health methods"
    ''' <summary>
    ''' Changes a store user's password by logging in with the old password, loading the account and
    ''' saving it with a new hash computed from the account's existing salt. It returns True
    ''' whenever it returns; a rejected login throws ArgumentException instead of returning False.
    ''' </summary>
    Public Shared Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, oldPassword)
        If token.TokenRejected Then Throw New ArgumentException(String.Format("'{0}' is not authorized to use BVC2004 web services.", username))
        Dim account As BVC2004Services2.UserAccount
        account = BVC2004ServiceAccess.MembershipServices_GetUser(token, username)
        ' Only the Password field is replaced. The salt read from the account is reused unchanged,
        ' and the whole account object is sent back by UpdateUser.
        account.Password = Config.Authentication.GetPasswordHash(account.Salt, newPassword)
        BVC2004ServiceAccess.MembershipServices_UpdateUser(token, account)
        Return True
    End Function
    ''' <summary>
    ''' Runs the bvc_WebAppSetting_s stored procedure for one setting name and returns the second
    ''' column of its first row as text. A result with no tables or no rows gives an empty string.
    ''' Database errors propagate to callers such as GetEmailServer, which wrap them.
    ''' </summary>
    Public Shared Function GetBVC2004WebSetting(ByVal name As String) As String
        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(GetConnectionString, "bvc_WebAppSetting_s", name)
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' Column index 1 is read by position, so the procedure's result must keep the
                ' value in its second column.
                Return ds.Tables(0).Rows(0)(1).ToString
            Else : Return String.Empty
            End If
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Reads the ConnectionString app setting on first use and caches it in _connectionString.
    ''' Every direct SQL call in this class gets its connection string from here.
    ''' </summary>
    Public Shared Function GetConnectionString() As String
        If _connectionString = String.Empty Then
            Try
                _connectionString = ConfigurationSettings.AppSettings("ConnectionString")
                ' A missing key also ends up here, because VB compares a Nothing string as equal
                ' to String.Empty.
                If _connectionString = String.Empty Then
                    Throw New ApplicationException("Can not find connection string.")
                End If
            Catch ex As Exception
                ' The 'Can not find' exception thrown above is also caught by this handler.
                ' Callers therefore always see the 'Can not access' message, with the earlier
                ' exception as InnerException.
                Throw New ApplicationException("Can not access connection string app setting.", ex)
            End Try
        End If
        Return _connectionString
    End Function
    Public Shared Function GetEmailMethod() As String
        Throw New NotImplementedException("EmailMethod is not implemented.")
    End Function
    ''' <summary>
    ''' Lists the display names of vendors and manufacturers that drop-ship at least one product,
    ''' vendors first and then manufacturers. Each query applies DISTINCT only to its own results,
    ''' so a name used by both a vendor and a manufacturer appears twice. The list is empty when no
    ''' product uses either drop-ship mode.
    ''' </summary>
    Public Shared Function GetDropShippers() As String()
        Dim reader As SqlClient.SqlDataReader
        Dim results As ArrayList
        Try
            results = New ArrayList

            ' get vendors
            reader = SqlHelper.ExecuteReader(GetConnectionString, CommandType.Text, "SELECT DISTINCT DisplayName FROM bvc_Vendor INNER JOIN bvc_Product ON bvc_Vendor.ID=bvc_Product.VendorID WHERE bvc_Product.DropShipMode=2")
            Do While reader.Read
                results.Add(reader.GetString(0))
            Loop
            ' The first reader is closed before the variable is reused, because the Finally block
            ' only sees the reader assigned last.
            reader.Close()

            ' get manufacturers
            reader = SqlHelper.ExecuteReader(GetConnectionString, CommandType.Text, "SELECT DISTINCT DisplayName FROM bvc_Manufacturer INNER JOIN bvc_Product ON bvc_Manufacturer.ID=bvc_Product.ManufacturerID WHERE bvc_Product.DropShipMode=3")
            Do While reader.Read
                results.Add(reader.GetString(0))
            Loop

            ' ArrayList.ToArray with the String type builds a typed array, which DirectCast can
            ' convert to String().
            Return DirectCast(results.ToArray(GetType(String)), String())
        Finally
            If Not reader Is Nothing Then
                reader.Close()
                reader = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the store's MailServer web setting. An empty string comes back when the setting has
    ''' no row; only failures are wrapped with a readable message.
    ''' </summary>
    Public Shared Function GetEmailServer() As String
        Try
            Return GetBVC2004WebSetting("MailServer")
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve email server hostname.", ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the OrderUpdateFrom web setting. GetNewShipmentsRow also places this value in every
    ''' new shipment's ShipFromEmail.
    ''' </summary>
    Public Shared Function GetPrimaryEmail() As String
        Try
            Return GetBVC2004WebSetting("OrderUpdateFrom")
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve email contact address.", ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the Salt column of the bvc_User row with this UserName, using a query parameter. The
    ''' scalar result object is converted to String on return.
    ''' </summary>
    Public Shared Function GetSalt(ByVal username As String) As String
        Dim cmdParameter As New SqlClient.SqlParameter("@UserName", username)
        Return SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select Salt from bvc_User where UserName = @UserName", cmdParameter)
    End Function
    ''' <summary>
    ''' Resolves a drop-shipper name to its address for the client. An empty name means the store's
    ''' own contact address. Otherwise a vendor whose DisplayName matches the name (ignoring case)
    ''' wins, and manufacturers are searched only when no vendor matched. The Key it sets (C, V.id
    ''' or M.id) is the format UpdateShipperAddress later parses, and Nothing is returned when no
    ''' match is found.
    ''' </summary>
    Public Shared Function GetShipperAddress(ByVal name As String, ByVal username As String, ByVal password As String) As ShippingAddress
        Dim ds As DataSet
        Try
            Dim token As BVC2004Services2.AuthenticationToken
            Dim address As BVC2004Services2.Address = Nothing
            Dim result As ShippingAddress = Nothing

            token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
            If token.TokenRejected Then Throw New ArgumentException(String.Format("'{0}' is not authorized to use BVC2004 web services.", username))
            If name = String.Empty Then
                address = BVC2004MissingServices.WebSettings_GetContactAddress
                result = New ShippingAddress
                ' Key "C" marks the store contact address. UpdateShipperAddress writes such an
                ' address back through the web-settings calls.
                result.Key = "C"
                result.EmailAddress = BVC2004MissingServices.WebSettings_GetContactEmail
            Else
                ' The list call receives the name and the name followed by an underscore. The loop
                ' below still requires an exact DisplayName match (ignoring case), so only that
                ' row is used.
                ds = BVC2004ServiceAccess.Vendors_ListVendorsAlphabetical(token, name, name & "_")
                If token.TokenRejected Then Throw New ApplicationException(String.Format("'{0}' is not authorized to access vendor information.", username))
                If ds.Tables.Count > 0 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        If String.Compare(name, row("DisplayName").ToString, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                            Dim vendor As Vendor
                            vendor = BVC2004ServiceAccess.Vendors_GetVendor(token, CType(row("ID"), Integer))
                            address = vendor.Address
                            result = New ShippingAddress
                            ' Example: vendor 12 yields Key "V.12", which UpdateShipperAddress
                            ' splits at the dot into "V" and "12".
                            result.Key = "V." & vendor.ID
                            result.EmailAddress = vendor.EmailAddress
                            Exit For
                        End If
                    Next
                End If
                ' Manufacturers are searched only when no vendor address was found, so a vendor
                ' and a manufacturer with the same name resolve to the vendor.
                If address Is Nothing Then
                    ds = BVC2004ServiceAccess.Manufacturers_ListManufacturersAlphabetical(token, name, name & "_")
                    If token.TokenRejected Then Throw New ApplicationException(String.Format("'{0}' is not authorized to access manufacturer information.", username))
                    If ds.Tables.Count > 0 Then
                        For Each row As DataRow In ds.Tables(0).Rows
                            If String.Compare(name, row("DisplayName").ToString, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                                Dim manufacturer As Manufacturer
                                manufacturer = BVC2004ServiceAccess.Manufacturers_GetManufacturer(token, CType(row("ID"), Integer))
                                address = manufacturer.Address
                                result = New ShippingAddress
                                result.Key = "M." & manufacturer.ID
                                result.EmailAddress = manufacturer.EmailAddress
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            If Not address Is Nothing Then
                If result Is Nothing Then result = New ShippingAddress
                result.FirstName = address.FirstName
                result.MiddleInitial = address.MiddleInitial
                result.LastName = address.LastName
                result.CompanyName = address.CompanyName
                result.Street1 = address.StreetLine1
                result.Street2 = address.StreetLine2
                result.City = address.City
                ' The store holds region and country codes, and these database lookups turn them
                ' into the abbreviation and UPS country code shown to the client. They are the
                ' reverse of GetBVC2004StateCode and GetBVC2004CountryCode, which
                ' UpdateShipperAddress uses.
                result.State = GetBVC2004StateAbbreviation(address.StateCode)
                result.PostalCode = address.PostalCode
                result.Country = GetBVC2004CountryAbbreviation(address.CountryCode)
                result.PhoneNumber = address.PhoneNumber
                result.FaxNumber = address.FaxNumber
                result.IsResidential = False
            End If
            Return result
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Builds the list of shipping methods the client may pick. Methods configured in the store
    ''' come first as Active entries keyed by their store ID. Then each other shipping type that the
    ''' store service can name is added as an inactive entry with an empty Key. The combined list is
    ''' sorted before it is returned, and a rejected login throws before any other work is done.
    ''' </summary>
    Public Shared Function GetShippingMethods(ByVal username As String, ByVal password As String) As ShippingMethod()
        Dim ds As DataSet
        Dim token As BVC2004Services2.AuthenticationToken
        Dim results As New ShippingMethodCollection

        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        If token.TokenRejected Then Throw New ArgumentException(String.Format("'{0}' is not authorized to use BVC2004 web services.", username))

        ' retrieve methods in store
        Try
            ds = BVC2004ServiceAccess.ShippingServices_GetAllShippingMethods(token)
            For Each row As DataRow In ds.Tables(0).Rows
                ' The Type column holds the store's numeric type code. It is translated to the
                ' enum so that GetBVC2004ShipmentCarrier can name the carrier.
                Dim methodID As Integer = Convert.ToInt32(row("Type"))
                Dim storeMethodType As BVC2004Services2.ShippingMethodType2 = BVC2004MissingServices.ShippingServices_TranslateShippingTypeCode(methodID)
                Dim method As New ShippingMethod
                method.Active = True
                method.Carrier = GetBVC2004ShipmentCarrier(storeMethodType)
                method.Key = row("ID").ToString
                ' The Name column passes through RemoveTags, the same helper GetNewShipmentsRow
                ' applies to package method names.
                method.Method = RemoveTags(row("Name").ToString)
                results.Add(method)
            Next
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try

        ' add other possible BVC2004 methods
        Dim methodType As BVC2004Services2.ShippingMethodType2
        ' Each enum value is visited once. None and NoMethodsAvailable have empty Case bodies, so
        ' they add nothing. Names that are blank or end in NOT IMPLEMENTED (in any case, ignoring
        ' trailing spaces) are dropped too. A SoapException for one type skips only that type.
        For Each methodType In [Enum].GetValues(GetType(BVC2004Services2.ShippingMethodType2))
            Select Case methodType
                Case BVC2004Services2.ShippingMethodType2.None
                Case BVC2004Services2.ShippingMethodType2.NoMethodsAvailable
                Case Else
                    Try
                        Dim description As String
                        description = BVC2004ServiceAccess.ShippingServices_GetShippingMethodTypeName(token, methodType)
                        If description <> String.Empty AndAlso _
                            description.Trim <> String.Empty AndAlso _
                            Not description.ToUpper.Trim.EndsWith("NOT IMPLEMENTED") Then

                            Dim method As New ShippingMethod
                            method.Active = False
                            method.Carrier = GetBVC2004ShipmentCarrier(methodType)
                            method.Key = String.Empty
                            method.Method = description
                            ' An entry is added only if the collection does not already contain
                            ' it, so a store method and a type name that compare equal produce a
                            ' single entry.
                            If Not results.Contains(method) Then results.Add(method)
                        End If
                    Catch ex As SoapException
                        ' ignore and move on
                    End Try
            End Select
        Next

        ' return sorted results
        results.Sort()
        Return results.ToArray()
    End Function
    ''' <summary>
    ''' Returns the StandardURL app setting. A missing key makes the ToString call on Nothing throw,
    ''' and that error is wrapped in an ApplicationException like the other failures.
    ''' </summary>
    Public Shared Function GetSiteUrl() As String
        Try
            Return ConfigurationSettings.AppSettings("StandardURL").ToString
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve web site url.", ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the SiteName web setting. GetNewShipments passes this value to
    ''' Utility.PrepareShipperDataset for each result dataset.
    ''' </summary>
    Public Shared Function GetStoreName() As String
        Try
            Return GetBVC2004WebSetting("SiteName")
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve store name.", ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns each distinct UserName in bvc_User that is neither null nor empty, ordered by the
    ''' collection's Sort before conversion to an array.
    ''' </summary>
    Public Shared Function GetUserNames() As String()
        Dim ds As DataSet
        Dim users As New StringCollection

        Try
            ds = SqlHelper.ExecuteDataset(GetConnectionString, CommandType.Text, "select distinct UserName from bvc_User")
            If ds.Tables.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    If Not row.IsNull("UserName") Then
                        Dim username As String = row("UserName").ToString
                        If username <> String.Empty Then users.Add(username)
                    End If
                Next
            End If
            users.Sort()
            Return users.ToArray()
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Checks that a user both logs in and holds the LoginToAdmin and AccessPeopleArea permissions,
    ''' as judged by SecurityServices_UserHasPermissions. Unlike IsUserAuthentic, a failed login
    ''' throws ArgumentException rather than returning False.
    ''' </summary>
    Public Shared Function IsAdminAuthentic(ByVal username As String, ByVal password As String) As Boolean
        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        If token.TokenRejected Then Throw New ArgumentException(String.Format("'{0}' is not authorized to use BVC2004 web services.", username))

        Dim roles() As BVC2004Services2.RolePermission = _
            New BVC2004Services2.RolePermission() {BVC2004Services2.RolePermission.LoginToAdmin, BVC2004Services2.RolePermission.AccessPeopleArea}
        If BVC2004ServiceAccess.SecurityServices_UserHasPermissions(token, username, roles) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True exactly when the store accepts the username and password. A rejected login
    ''' returns False and throws no exception.
    ''' </summary>
    Public Shared Function IsUserAuthentic(ByVal username As String, ByVal password As String) As Boolean
        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        Return Not token.TokenRejected
    End Function
    ''' <summary>
    ''' Main synchronisation call, and the order of its steps matters. ProcessConflictResolutions
    ''' pushes the conflicts the client resolved and then clears ShipmentConflicts, so it must run
    ''' before ProcessUpdates, which adds fresh conflict rows to that same table. GetNewShipments
    ''' runs last, so the unshipped orders it reads already reflect the updates just saved. The
    ''' first two steps modify the changes dataset in place.
    ''' </summary>
    Public Shared Function SendReceiveShipments(ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions, ByVal username As String, ByVal password As String) As ShipperDataset
        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        If token.TokenRejected Then
            ' A blank username gets an inner exception explaining that the store refuses blank
            ' usernames. Both cases surface as ArgumentException.
            If username = String.Empty Then
                Throw New ArgumentException("Invalid username.", New ApplicationException("BVC2004 does not allow blank usernames access to store data."))
            Else
                Throw New ArgumentException("Invalid username.")
            End If
        End If

        ProcessConflictResolutions(token, changes, options)
        ProcessUpdates(token, changes, options)
        Return GetNewShipments(token, changes, options)
    End Function
    ''' <summary>
    ''' Applies the staged shipment updates without fetching new shipments, then returns only what
    ''' changed: rows added to ShipmentUpdates and ShipmentConflicts, and the deleted shipment rows.
    ''' DataSet.GetChanges returns Nothing when nothing changed, so callers must allow a Nothing
    ''' result.
    ''' </summary>
    Public Shared Function ShipFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions, ByVal username As String, ByVal password As String) As ShipperDataset
        If shipments Is Nothing Then Throw New ArgumentNullException("shipments")
        If options Is Nothing Then Throw New ArgumentNullException("options")
        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        If token.TokenRejected Then
            If username = String.Empty Then
                Throw New ArgumentException("Invalid username.", New ApplicationException("BVC2004 does not allow blank usernames access to store data."))
            Else
                Throw New ArgumentException("Invalid username.")
            End If
        End If
        ProcessUpdates(token, shipments, options)
        Return DirectCast(shipments.GetChanges, ShipperDataset)
    End Function
    ''' <summary>
    ''' Writes a web setting through the bvc_WebAppSetting_u procedure. It returns True when the
    ''' procedure reports at least one affected row and False when it reports none.
    ''' </summary>
    Public Shared Function SetBVC2004WebSetting(ByVal name As String, ByVal value As String) As Boolean
        Dim nameParameter As New SqlClient.SqlParameter("@SettingName", name)
        Dim valueParameter As New SqlClient.SqlParameter("@SettingValue", value)
        Return (SqlHelper.ExecuteNonQuery(GetConnectionString, "bvc_WebAppSetting_u", nameParameter, valueParameter) > 0)
    End Function
    ''' <summary>
    ''' Writes a client-edited shipper address back to the store, choosing the target from the Key
    ''' produced by GetShipperAddress. "C" means the store contact, "V.id" a vendor and "M.id" a
    ''' manufacturer, with the letter accepted in either case. The address fields are copied onto a
    ''' blank store address; the existing WebSiteURL is carried over because nothing from the client
    ''' sets it. The email address is updated at the same time.
    ''' </summary>
    Public Shared Sub UpdateShipperAddress(ByVal address As ShippingAddress, ByVal username As String, ByVal password As String)
        If address Is Nothing Then Throw New ArgumentNullException("address")
        If address.Key Is Nothing Then Throw New ArgumentNullException("address.Key")
        ' Key is rejected when it is Nothing or DBNull.Value, since either would fail the String
        ' conversion below.
        If address.Key Is DBNull.Value Then Throw New ArgumentNullException("address.Key")
        If username = String.Empty Then Throw New ArgumentNullException("username")
        If password = String.Empty Then Throw New ArgumentNullException("password")

        Dim key As String = CType(address.Key, String)
        ' Example: "V.12" splits into "V" and "12", while a bare "C" gives a single part, which is
        ' all the contact case needs.
        Dim keyParts() As String = key.Split(CType(".", Char))
        If keyParts.Length < 1 Then Throw New ArgumentException("Invalid address key.")

        Dim token As BVC2004Services2.AuthenticationToken
        token = BVC2004ServiceAccess.MembershipServices_Login(username, password)
        If token.TokenRejected Then Throw New ArgumentException("Invalid username.")

        Dim newAddress As BVC2004Services2.Address
        ' Starting from a blank address gives every field an empty string and an ID of -1 before
        ' the client values are copied in.
        newAddress = GetBVC2004BlankAddress()
        newAddress.FirstName = address.FirstName
        newAddress.MiddleInitial = address.MiddleInitial
        newAddress.LastName = address.LastName
        newAddress.CompanyName = address.CompanyName
        newAddress.StreetLine1 = address.Street1
        newAddress.StreetLine2 = address.Street2
        newAddress.City = address.City
        ' State and country go through database lookups. Each accepts an abbreviation or UPS code,
        ' or failing that the start of a name, and yields an empty string when nothing matches.
        newAddress.StateCode = GetBVC2004StateCode(address.State)
        newAddress.StateName = GetBVC2004StateName(address.State)
        newAddress.PostalCode = address.PostalCode
        newAddress.CountryCode = GetBVC2004CountryCode(address.Country)
        newAddress.CountryName = GetBVC2004CountryName(address.Country)
        newAddress.PhoneNumber = address.PhoneNumber
        newAddress.FaxNumber = address.FaxNumber

        Select Case keyParts(0)
            Case "C", "c"
                Dim webSettingsAddress As BVC2004Services2.Address
                webSettingsAddress = BVC2004MissingServices.WebSettings_GetContactAddress()
                ' The contact address keeps its current WebSiteURL when the store has one;
                ' otherwise the blank value stays.
                If Not webSettingsAddress Is Nothing Then newAddress.WebSiteURL = webSettingsAddress.WebSiteURL
                BVC2004MissingServices.WebSettings_SetContactAddress(newAddress)
                BVC2004MissingServices.WebSettings_SetContactEmail(address.EmailAddress)
            Case "V", "v"
                ' Vendor and manufacturer keys need an id after the dot. A non-numeric id makes
                ' the Integer conversion throw.
                If keyParts.Length < 2 Then Throw New ArgumentException("Invalid address key.")
                Dim vendor As BVC2004Services2.Vendor
                vendor = BVC2004ServiceAccess.Vendors_GetVendor(token, CType(keyParts(1), Integer))
                newAddress.WebSiteURL = vendor.Address.WebSiteURL
                vendor.Address = newAddress
                vendor.EmailAddress = address.EmailAddress
                BVC2004ServiceAccess.Vendors_Update(token, vendor)
            Case "M", "m"
                If keyParts.Length < 2 Then Throw New ArgumentException("Invalid address key.")
                Dim manufacturer As BVC2004Services2.Manufacturer
                manufacturer = BVC2004ServiceAccess.Manufacturers_GetManufacturer(token, CType(keyParts(1), Integer))
                newAddress.WebSiteURL = manufacturer.Address.WebSiteURL
                manufacturer.Address = newAddress
                manufacturer.EmailAddress = address.EmailAddress
                BVC2004ServiceAccess.Manufacturers_Update(token, manufacturer)
            Case Else
                Throw New ArgumentException("Invalid address key.")
        End Select
    End Sub
#End Region
#Region "Bvc2004 shipment retrieval helpers"
    ''' <summary>
    ''' Adds one order item to a shipment: the item row, an optional gift-wrap row and one attribute
    ''' row per option, with the last two linked to the item through ItemID. It then adds the item's
    ''' quantity, value and weight to the shipment totals, which GetNewShipmentsRow started at zero.
    ''' </summary>
    Private Shared Sub AddItem(ByVal token As BVC2004Services2.AuthenticationToken, ByVal shipments As ShipperDataset, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal orderItem As BVC2004Services2.OrderItem)
        Dim item As ShipperDataset.ItemsRow = GetNewItemsRow(token, shipments, shipment, orderItem)
        shipments.Items.AddItemsRow(item)

        Dim gw As ShipperDataset.ItemGiftWrapsRow = GetNewItemGiftWrapsRow(shipments, orderItem)
        If Not gw Is Nothing Then
            ' Gift-wrap and attribute rows are created unattached and receive their ItemID only
            ' here, after the item row has been added.
            gw.ItemID = item.ItemID
            shipments.ItemGiftWraps.AddItemGiftWrapsRow(gw)
        End If

        Dim attributes() As ShipperDataset.ItemAttributesRow = GetNewItemAttributesRows(shipments, orderItem)
        If Not attributes Is Nothing Then
            For Each attribute As ShipperDataset.ItemAttributesRow In attributes
                attribute.ItemID = item.ItemID
                shipments.ItemAttributes.AddItemAttributesRow(attribute)
            Next
        End If

        ' update shipment
        With shipment
            ' Example: an item with ShipmentQuantity 2, Value 10 and Weight 1.5 raises the
            ' shipment quantity by 2, its value by 20 and its weight by 3.
            .ShipmentQuantity += item.ShipmentQuantity
            .ShipmentValue += (item.ShipmentQuantity * item.Value)
            .ShipmentWeight += (item.ShipmentQuantity * item.Weight)
        End With
    End Sub
    ''' <summary>
    ''' The new shipments of the store: every order that the store lists as unshipped and that is
    ''' not cancelled gives one shipment for each of its packages that the store has not shipped,
    ''' made of the order items in that package. The result holds only these; the conflicts stay
    ''' in source.
    ''' </summary>
    Private Shared Function GetNewShipments(ByVal token As BVC2004Services2.AuthenticationToken, ByVal source As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Dim result As New ShipperDataset
        ' Utility.PrepareShipperDataset receives the source, the empty result and the store name
        ' before any shipment is added.
        Utility.PrepareShipperDataset(source, result, GetStoreName())
        Dim orders As DataSet = BVC2004ServiceAccess.Orders_FindUnshippedOrders(token)
        Try
            ' With no table of unshipped orders, the prepared but empty result is returned; the
            ' Finally block still disposes the orders set.
            If orders.Tables.Count = 0 Then Return result
            For Each row As DataRow In orders.Tables(0).Rows
                Dim order As BVC2004Services2.Order = BVC2004ServiceAccess.Orders_GetExistingOrder(token, Convert.ToInt32(row("ID")))
                ' Orders that cannot be read, or that lack packages or items, are skipped instead
                ' of failing the whole run.
                If order Is Nothing OrElse order.Packages Is Nothing OrElse order.Items Is Nothing Then Continue For
                If order.StatusCode = BVC2004Services2.OrderStatusCode.Canceled Then Continue For
                For Each package As BVC2004Services2.Package In order.Packages
                    ' Packages the store already reports as Shipped are left out, so only packages
                    ' still waiting become shipments.
                    If BVC2004ServiceAccess.Packages_GetPackageShippingStatus(token, package.ID) = BVC2004Services2.PackageShippingStatus.Shipped Then Continue For
                    ' The shipment row is added before its items, so AddItem updates totals on a
                    ' row that is already in the table.
                    Dim shipment As ShipperDataset.ShipmentsRow = GetNewShipmentsRow(token, result, order, package)
                    result.Shipments.AddShipmentsRow(shipment)
                    For Each orderItem As BVC2004Services2.OrderItem In order.Items
                        ' Items are matched to the package by PackageID. An item whose PackageID
                        ' matches none of the order's packages is not sent to the client.
                        If orderItem.PackageID = package.ID Then AddItem(token, result, shipment, orderItem)
                    Next
                Next
            Next
        Finally
            orders.Dispose()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Appends a note, stamped with the server's local time, to an order. Any failure, including
    ''' one caused by a Nothing order, is swallowed, so a missing note never aborts the shipment
    ''' update that called it.
    ''' </summary>
    Public Shared Sub AddOrderNote(ByVal token As BVC2004Services2.AuthenticationToken, ByVal order As BVC2004Services2.Order, ByVal message As String)
        Try
            Dim note As New BVC2004Services2.OrderNote
            note.OrderID = order.ID
            note.AuditDate = DateTime.Now
            note.Note = message
            BVC2004ServiceAccess.OrderNotes_CreateNew(token, note)
        Catch ex As Exception
            ' fail silently
        End Try
    End Sub
    ''' <summary>
    ''' Applied to the text fields of the addresses copied into new shipments. Phone, fax and postal
    ''' code values are copied without decoding.
    ''' </summary>
    Private Shared Function DecodeBVC2004AddressField(ByVal value As String) As String
        Dim n As Integer
        Dim text As String
        ' Values may have been HTML-encoded more than once, so decoding repeats until the text
        ' stops changing. For example, "&amp;amp;" becomes "&amp;" and then "&". The 10-pass
        ' cap bounds the loop.
        text = System.Web.HttpUtility.HtmlDecode(value)
        n = 0
        While text <> System.Web.HttpUtility.HtmlDecode(text) AndAlso n < 10
            text = System.Web.HttpUtility.HtmlDecode(text)
            n += 1
        End While
        Return text
    End Function
    ''' <summary>
    ''' Returns a store address with ID -1 and every text field set to an empty string.
    ''' UpdateShipperAddress uses it as the base so that no field is Nothing when the address is
    ''' sent back.
    ''' </summary>
    Private Shared Function GetBVC2004BlankAddress() As BVC2004Services2.Address
        Dim a As New BVC2004Services2.Address
        a.ID = -1
        a.City = String.Empty
        a.CompanyName = String.Empty
        a.CountryCode = String.Empty
        a.CountryName = String.Empty
        a.FaxNumber = String.Empty
        a.FirstName = String.Empty
        a.LastName = String.Empty
        a.MiddleInitial = String.Empty
        a.PhoneNumber = String.Empty
        a.PostalCode = String.Empty
        a.StateCode = String.Empty
        a.StateName = String.Empty
        a.StreetLine1 = String.Empty
        a.StreetLine2 = String.Empty
        a.WebSiteURL = String.Empty
        Return a
    End Function
    ''' <summary>
    ''' Maps a store country code to the UPSCode column of bvc_Country, which is the value shipper
    ''' addresses carry in Country.
    ''' </summary>
    Private Shared Function GetBVC2004CountryAbbreviation(ByVal countryCode As String) As String
        Dim cmdParameter As New SqlClient.SqlParameter("@Code", countryCode)
        Return SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select UPSCode from bvc_Country where Code = @Code", cmdParameter)
    End Function
    ''' <summary>
    ''' Reverse of GetBVC2004CountryAbbreviation. It first looks for an exact UPSCode match on the
    ''' upper-cased input, then for a DisplayName that starts with the input. So an input equal to a
    ''' UPSCode matches directly, while the first letters of a country name match only through the
    ''' name prefix. An empty input returns an empty string without any query.
    ''' </summary>
    Private Shared Function GetBVC2004CountryCode(ByVal country As String) As String
        Dim value As String = String.Empty
        If country <> String.Empty Then
            Dim cmdParameter As SqlClient.SqlParameter
            cmdParameter = New SqlClient.SqlParameter("@UPSCode", country.ToUpper)
            value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [Code] from bvc_Country where UPSCode = @UPSCode", cmdParameter), String)
            ' A query that finds no row converts to Nothing, which VB treats as equal to
            ' String.Empty, so the name fallback also runs in that case.
            If value = String.Empty Then
                cmdParameter = New SqlClient.SqlParameter("@DisplayName", String.Format("{0}%", country))
                ' When several names share the prefix, the value comes from whichever row the
                ' query returns first.
                value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [Code] from bvc_Country where DisplayName like @DisplayName", cmdParameter), String)
            End If
        End If
        Return value
    End Function
    ''' <summary>
    ''' Same two-step lookup as GetBVC2004CountryCode, with the same criteria, but it returns
    ''' DisplayName. Callers write the code and the name together.
    ''' </summary>
    Private Shared Function GetBVC2004CountryName(ByVal country As String) As String
        Dim value As String = String.Empty
        If country <> String.Empty Then
            Dim cmdParameter As SqlClient.SqlParameter
            cmdParameter = New SqlClient.SqlParameter("@UPSCode", country.ToUpper)
            value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [DisplayName] from bvc_Country where UPSCode = @UPSCode", cmdParameter), String)
            If value = String.Empty Then
                cmdParameter = New SqlClient.SqlParameter("@DisplayName", String.Format("{0}%", country))
                value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [DisplayName] from bvc_Country where DisplayName like @DisplayName", cmdParameter), String)
            End If
        End If
        Return value
    End Function
    ''' <summary>
    ''' Names the carrier for a shipping type. None, NoMethodsAvailable and the rate-table types
    ''' (weight, price, item count, per item) give an empty string. Carrier-specific types give
    ''' Canada Post, DHL, FedEx, UPS or US Postal Service. Types not listed fall through to a prefix
    ''' test on the enum name, so a value whose name starts with UPS gives "UPS".
    ''' </summary>
    Private Shared Function GetBVC2004ShipmentCarrier(ByVal methodType As BVC2004Services2.ShippingMethodType2) As String
        Select Case methodType
            Case BVC2004Services2.ShippingMethodType2.None, _
                BVC2004Services2.ShippingMethodType2.NoMethodsAvailable : Return String.Empty
            Case BVC2004Services2.ShippingMethodType2.ByWeight, _
                BVC2004Services2.ShippingMethodType2.ByPrice, _
                BVC2004Services2.ShippingMethodType2.ByItemCount, _
                BVC2004Services2.ShippingMethodType2.PerItem : Return String.Empty
            Case BVC2004Services2.ShippingMethodType2.CanadaPost : Return "Canada Post"
            Case BVC2004Services2.ShippingMethodType2.DHL : Return "DHL"
            Case BVC2004Services2.ShippingMethodType2.FedExStandardOvernight, _
            BVC2004Services2.ShippingMethodType2.FedExPriorityOvernight, _
            BVC2004Services2.ShippingMethodType2.FedExFirstOvernight, _
            BVC2004Services2.ShippingMethodType2.FedEx2Day, _
            BVC2004Services2.ShippingMethodType2.FedExExpressSaver, _
            BVC2004Services2.ShippingMethodType2.FedExInternationalPriority, _
            BVC2004Services2.ShippingMethodType2.FedExInternationalEconomy, _
            BVC2004Services2.ShippingMethodType2.FedExInternationalFirst, _
            BVC2004Services2.ShippingMethodType2.FedEx1DayFreight, _
            BVC2004Services2.ShippingMethodType2.FedEx2DayFreight, _
            BVC2004Services2.ShippingMethodType2.FedEx3DayFrieght, _
            BVC2004Services2.ShippingMethodType2.FedExGround, _
            BVC2004Services2.ShippingMethodType2.FedExGroundHomeDelivery, _
            BVC2004Services2.ShippingMethodType2.FedExInternationalPriorityFreight, _
            BVC2004Services2.ShippingMethodType2.FedExInternationalEconomyFreight : Return "FedEx"
            Case BVC2004Services2.ShippingMethodType2.UPSStandard, _
            BVC2004Services2.ShippingMethodType2.UPSNextDayAir, _
            BVC2004Services2.ShippingMethodType2.UPSExpressCanada, _
            BVC2004Services2.ShippingMethodType2.UPSSecondDayAir, _
            BVC2004Services2.ShippingMethodType2.UPSExpeditedCanada, _
            BVC2004Services2.ShippingMethodType2.UPSWorldwideExpress, _
            BVC2004Services2.ShippingMethodType2.UPSExpressEurope, _
            BVC2004Services2.ShippingMethodType2.UPSExpressMexico, _
            BVC2004Services2.ShippingMethodType2.UPSWorldwideExpedited, _
            BVC2004Services2.ShippingMethodType2.UPSGround, _
            BVC2004Services2.ShippingMethodType2.UPS3DaySelect, _
            BVC2004Services2.ShippingMethodType2.UPSNextDayAirSaver, _
            BVC2004Services2.ShippingMethodType2.UPSExpressSaverCanada, _
            BVC2004Services2.ShippingMethodType2.UPSNextDayAirEarlyAM, _
            BVC2004Services2.ShippingMethodType2.UPSWorldwideExpressPlus, _
            BVC2004Services2.ShippingMethodType2.UPSExpressPlus, _
            BVC2004Services2.ShippingMethodType2.UPSSecondDayAirAM, _
            BVC2004Services2.ShippingMethodType2.UPSExpressSaverUS, _
            BVC2004Services2.ShippingMethodType2.UPSExpressSaverEurope : Return "UPS"
            Case BVC2004Services2.ShippingMethodType2.USPostalServiceExpress, _
            BVC2004Services2.ShippingMethodType2.USPostalServicePriority, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceParcel, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceBoundPrintedMaterial, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceLibrary, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceMedia, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceInternational, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceFirstClass, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalExpress, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalExpressGuaranteed, _
            BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalPriorityMail : Return "US Postal Service"
            Case Else
                ' fallback if something new is added to the BVC2004Services2.ShippingMethodType2 enum
                Dim m As String = methodType.ToString.ToUpper.Replace(" ", "")
                If m.StartsWith("CANADAPOST") Then
                    Return "Canada Post"
                ElseIf m.StartsWith("DHL") Then
                    Return "DHL"
                ElseIf m.StartsWith("FEDEX") Then
                    Return "FEDEX"
                ElseIf m.StartsWith("UPS") Then
                    Return "UPS"
                ElseIf m.StartsWith("USPOSTALSERVICE") Then
                    Return "US Postal Service"
                End If
                Return String.Empty
        End Select
    End Function
    ''' <summary>
    ''' Finds the store shipping method whose ID equals the code (ignoring case) and converts its
    ''' numeric Type with GetBVC2004ShippingTypeByValue. When no row matches, dsMethod stays -1 and
    ''' the result is None. A blank code throws ArgumentNullException before the service is called.
    ''' </summary>
    Private Shared Function GetBVC2004ShippingTypeByCode(ByVal token As BVC2004Services2.AuthenticationToken, ByVal code As String) As BVC2004Services2.ShippingMethodType2
        Dim ds As DataSet
        If code = String.Empty Then Throw New ArgumentNullException("code")
        If code.Trim = String.Empty Then Throw New ArgumentNullException("code")
        Try
            ds = BVC2004ServiceAccess.ShippingServices_GetAllShippingMethods(token)
            Dim dsCode As String = String.Empty
            Dim dsMethod As Integer = -1
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    If Not row.IsNull("ID") AndAlso Not row.IsNull("ID") Then
                        dsCode = row("ID").ToString
                        If String.Compare(dsCode, code, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                            dsMethod = Convert.ToInt32(row("Type"))
                            Exit For
                        End If
                    End If
                Next
            End If
            ' Example: a matching row with Type 2209 yields UPSGround, which
            ' GetBVC2004ShipmentCarrier turns into "UPS".
            Return GetBVC2004ShippingTypeByValue(dsMethod)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as GetBVC2004ShippingTypeByCode, but it matches the method's Name column. This
    ''' is how a free-text service with a blank or Merchant carrier is resolved.
    ''' </summary>
    Private Shared Function GetBVC2004ShippingTypeByName(ByVal token As BVC2004Services2.AuthenticationToken, ByVal service As String) As BVC2004Services2.ShippingMethodType2
        Dim ds As DataSet
        If service = String.Empty Then Throw New ArgumentNullException("service")
        If service.Trim = String.Empty Then Throw New ArgumentNullException("service")
        Try
            ds = BVC2004ServiceAccess.ShippingServices_GetAllShippingMethods(token)
            Dim dsName As String = String.Empty
            Dim dsMethod As Integer = -1
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    If Not row.IsNull("Name") AndAlso Not row.IsNull("Type") Then
                        dsName = row("Name").ToString
                        If String.Compare(dsName, service, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                            dsMethod = Convert.ToInt32(row("Type"))
                            Exit For
                        End If
                    End If
                Next
            End If
            Return GetBVC2004ShippingTypeByValue(dsMethod)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Translates the store's numeric shipping type codes into the enum, grouped by range. Codes
    ''' 1000 to 1300 are the rate-table types, the 2100s are FedEx, the 2200s UPS, the 2300s and
    ''' 2400s US Postal Service, 3000 is DHL and 4000 Canada Post. The -1 that the lookups use for
    ''' "not found", the value 0 and any unlisted code all give None.
    ''' </summary>
    Private Shared Function GetBVC2004ShippingTypeByValue(ByVal serviceType As Integer) As BVC2004Services2.ShippingMethodType2
        Select Case serviceType
            Case -1 : Return BVC2004Services2.ShippingMethodType2.None
            Case 0 : Return BVC2004Services2.ShippingMethodType2.None
            Case 1000 : Return BVC2004Services2.ShippingMethodType2.ByWeight
            Case 1100 : Return BVC2004Services2.ShippingMethodType2.ByPrice
            Case 1200 : Return BVC2004Services2.ShippingMethodType2.ByItemCount
            Case 1300 : Return BVC2004Services2.ShippingMethodType2.PerItem
            Case 2100 : Return BVC2004Services2.ShippingMethodType2.FedExStandardOvernight
            Case 2101 : Return BVC2004Services2.ShippingMethodType2.FedExPriorityOvernight
            Case 2102 : Return BVC2004Services2.ShippingMethodType2.FedExFirstOvernight
            Case 2103 : Return BVC2004Services2.ShippingMethodType2.FedEx2Day
            Case 2104 : Return BVC2004Services2.ShippingMethodType2.FedExExpressSaver
            Case 2105 : Return BVC2004Services2.ShippingMethodType2.FedExInternationalPriority
            Case 2106 : Return BVC2004Services2.ShippingMethodType2.FedExInternationalEconomy
            Case 2107 : Return BVC2004Services2.ShippingMethodType2.FedExInternationalFirst
            Case 2108 : Return BVC2004Services2.ShippingMethodType2.FedEx1DayFreight
            Case 2109 : Return BVC2004Services2.ShippingMethodType2.FedEx2DayFreight
            Case 2110 : Return BVC2004Services2.ShippingMethodType2.FedEx3DayFrieght
            Case 2111 : Return BVC2004Services2.ShippingMethodType2.FedExGround
            Case 2112 : Return BVC2004Services2.ShippingMethodType2.FedExGroundHomeDelivery
            Case 2113 : Return BVC2004Services2.ShippingMethodType2.FedExInternationalPriorityFreight
            Case 2114 : Return BVC2004Services2.ShippingMethodType2.FedExInternationalEconomyFreight
            Case 2200 : Return BVC2004Services2.ShippingMethodType2.UPSStandard
            Case 2201 : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAir
            Case 2202 : Return BVC2004Services2.ShippingMethodType2.UPSExpressCanada
            Case 2203 : Return BVC2004Services2.ShippingMethodType2.UPSSecondDayAir
            Case 2204 : Return BVC2004Services2.ShippingMethodType2.UPSExpeditedCanada
            Case 2205 : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpress
            Case 2206 : Return BVC2004Services2.ShippingMethodType2.UPSExpressEurope
            Case 2207 : Return BVC2004Services2.ShippingMethodType2.UPSExpressMexico
            Case 2208 : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpedited
            Case 2209 : Return BVC2004Services2.ShippingMethodType2.UPSGround
            Case 2210 : Return BVC2004Services2.ShippingMethodType2.UPS3DaySelect
            Case 2211 : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAirSaver
            Case 2212 : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverCanada
            Case 2213 : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAirEarlyAM
            Case 2214 : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpressPlus
            Case 2215 : Return BVC2004Services2.ShippingMethodType2.UPSExpressPlus
            Case 2216 : Return BVC2004Services2.ShippingMethodType2.UPSSecondDayAirAM
            Case 2217 : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverUS
            Case 2218 : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverEurope
            Case 2300 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceParcel
            Case 2301 : Return BVC2004Services2.ShippingMethodType2.USPostalServicePriority
            Case 2302 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceExpress
            Case 2303 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceBoundPrintedMaterial
            Case 2304 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceLibrary
            Case 2305 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceMedia
            Case 2306 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceInternational
            Case 2400 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceFirstClass
            Case 2401 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalExpress
            Case 2402 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalExpressGuaranteed
            Case 2403 : Return BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalPriorityMail
            Case 3000 : Return BVC2004Services2.ShippingMethodType2.DHL
            Case 4000 : Return BVC2004Services2.ShippingMethodType2.CanadaPost
            Case Else : Return BVC2004Services2.ShippingMethodType2.None
        End Select
    End Function
    ''' <summary>
    ''' Works out a shipping type from the carrier and service text sent back by the client. A blank
    ''' or Merchant carrier means the service is a store method name, resolved by
    ''' GetBVC2004ShippingTypeByName. Otherwise the upper-cased carrier picks a branch, and a
    ''' carrier may also be given as one of the listed identifier strings. A blank service throws. A
    ''' recognised carrier with an unknown service gives None, except in the postal branch.
    ''' </summary>
    Private Shared Function GetBVC2004ShippingTypeByCarrierAndService(ByVal token As BVC2004Services2.AuthenticationToken, ByVal carrier As String, ByVal service As String) As BVC2004Services2.ShippingMethodType2

        If service = String.Empty Then Throw New ArgumentNullException("service")
        If service.Trim = String.Empty Then Throw New ArgumentNullException("service")
        If carrier = String.Empty Then
            Return GetBVC2004ShippingTypeByName(token, service)
        ElseIf carrier.Trim = String.Empty Then
            Return GetBVC2004ShippingTypeByName(token, service)
        ElseIf String.Compare("Merchant", carrier.Trim, True, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
            Return GetBVC2004ShippingTypeByName(token, service)
        End If

        Dim testText As String
        Select Case carrier.Trim.ToUpper
            Case "CANADA POST", "CANADAPOST"
                Return BVC2004Services2.ShippingMethodType2.CanadaPost
            Case "DHL", "B70850E4-26DA-466C-896A-BFA393547DEE"
                Return BVC2004Services2.ShippingMethodType2.DHL
            Case "FEDEX", "14E04115-637D-40B4-B31F-DE6642D82F33"
                ' Example: carrier "FedEx" with service "FedEx - Ground" becomes "GROUND" once the
                ' eight-character prefix is removed, giving FedExGround. A service may also arrive
                ' as one of the listed numeric codes.
                testText = service.Trim.ToUpper
                If testText.StartsWith("FEDEX - ") Then testText = testText.Substring(8)
                Select Case testText
                    Case "1 DAY FREIGHT", "70"
                        Return BVC2004Services2.ShippingMethodType2.FedEx1DayFreight
                    Case "2 DAY", "3"
                        Return BVC2004Services2.ShippingMethodType2.FedEx2Day
                    Case "2 DAY FREIGHT", "80"
                        Return BVC2004Services2.ShippingMethodType2.FedEx2DayFreight
                    Case "3 DAY FREIGHT", "83"
                        Return BVC2004Services2.ShippingMethodType2.FedEx3DayFrieght
                    Case "EXPRESS SAVER", "20"
                        Return BVC2004Services2.ShippingMethodType2.FedExExpressSaver
                    Case "FIRST OVERNIGHT", "6"
                        Return BVC2004Services2.ShippingMethodType2.FedExFirstOvernight
                    Case "GROUND", "92"
                        Return BVC2004Services2.ShippingMethodType2.FedExGround
                    Case "GROUND HOME DELIVERY", "90"
                        Return BVC2004Services2.ShippingMethodType2.FedExGroundHomeDelivery
                    Case "INTERNATIONAL ECONOMY", "103"
                        Return BVC2004Services2.ShippingMethodType2.FedExInternationalEconomy
                    Case "INTERNATIONAL ECONOMY FREIGHT", "186"
                        Return BVC2004Services2.ShippingMethodType2.FedExInternationalEconomyFreight
                    Case "INTERNATIONAL FIRST", "106"
                        Return BVC2004Services2.ShippingMethodType2.FedExInternationalFirst
                    Case "INTERNATIONAL PRIORITY", "101"
                        Return BVC2004Services2.ShippingMethodType2.FedExInternationalPriority
                    Case "INTERNATIONAL PRIORITY FREIGHT", "170"
                        Return BVC2004Services2.ShippingMethodType2.FedExInternationalPriorityFreight
                    Case "PRIORITY OVERNIGHT", "1"
                        Return BVC2004Services2.ShippingMethodType2.FedExPriorityOvernight
                    Case "STANDARD OVERNIGHT", "5"
                        Return BVC2004Services2.ShippingMethodType2.FedExStandardOvernight
                    Case Else
                        Return BVC2004Services2.ShippingMethodType2.None
                End Select
            Case "UPS", "D8C14CF8-DC37-401F-A770-A0C6A80E1AE7"
                testText = service.Trim.ToUpper
                ' The six-character "UPS - " prefix is removed first, so "UPS - Ground" and
                ' "Ground" both give UPSGround. The remaining text must match a case exactly as
                ' listed.
                If testText.StartsWith("UPS - ") Then testText = testText.Substring(6)
                Select Case testText
                    Case "3 DAY SELECT" : Return BVC2004Services2.ShippingMethodType2.UPS3DaySelect
                    Case "EXPEDITED CANDADA" : Return BVC2004Services2.ShippingMethodType2.UPSExpeditedCanada
                    Case "EXPRESS CANDADA" : Return BVC2004Services2.ShippingMethodType2.UPSExpressCanada
                    Case "EXPRESS EUROPE" : Return BVC2004Services2.ShippingMethodType2.UPSExpressEurope
                    Case "EXPRESS MEXICO" : Return BVC2004Services2.ShippingMethodType2.UPSExpressMexico
                    Case "EXPRESS PLUS" : Return BVC2004Services2.ShippingMethodType2.UPSExpressPlus
                    Case "EXPRESS SAVER CANADA" : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverCanada
                    Case "EXPRESS SAVER EUROPE" : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverEurope
                    Case "EXPRESS SAVER US" : Return BVC2004Services2.ShippingMethodType2.UPSExpressSaverUS
                    Case "GROUND" : Return BVC2004Services2.ShippingMethodType2.UPSGround
                    Case "NEXT DAY AIR" : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAir
                    Case "NEXT DAY AIR EARLY AM" : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAirEarlyAM
                    Case "NEXT DAY AIR SAVER" : Return BVC2004Services2.ShippingMethodType2.UPSNextDayAirSaver
                    Case "SECOND DAY AIR", "2ND DAY AIR" : Return BVC2004Services2.ShippingMethodType2.UPSSecondDayAir
                    Case "SECOND DAY AIR EARLY AM", "2ND DAY AIR AM" : Return BVC2004Services2.ShippingMethodType2.UPSSecondDayAirAM
                    Case "STANDARD" : Return BVC2004Services2.ShippingMethodType2.UPSStandard
                    Case "WORLDWIDE EXPEDITED" : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpedited
                    Case "WORLDWIDE EXPRESS" : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpress
                    Case "WORLDWIDE EXPRESS PLUS" : Return BVC2004Services2.ShippingMethodType2.UPSWorldwideExpressPlus
                    Case Else : Return BVC2004Services2.ShippingMethodType2.None
                End Select
            Case "USPS", "US POSTAL SERVICE", "2B061F7A-152B-4BC0-B893-01D2015B349D"
                testText = service.Trim.ToUpper
                ' Only one reduction applies: either a "USPS - " or "US POSTAL SERVICE - " prefix
                ' is removed, or else the text from the first parenthesis onward is dropped.
                ' Example: "Priority (flat rate)" becomes "PRIORITY" and maps to
                ' USPostalServicePriority.
                If testText.StartsWith("USPS - ") Then
                    testText = testText.Substring(7)
                ElseIf testText.StartsWith("US POSTAL SERVICE - ") Then
                    testText = testText.Substring(20)
                ElseIf testText.IndexOf("("c) > -1 Then
                    testText = testText.Split(CType("(", Char))(0).Trim
                End If
                Select Case testText
                    Case "BOUND PRINTED MATERIAL", "BOUNDPRINTEDMATTER", "BOUND PRINTED MATERIAL", "BOUNDPRINTEDMATTER"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceBoundPrintedMaterial
                    Case "EXPRESS MAIL", "EXPRESS"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceExpress
                    Case "INTERNATIONAL MAIL", _
                        "INTLLETTER", _
                        "INTLAIRLETTER", _
                        "INTLPARCEL", _
                        "INTLAIRPARCEL"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceInternational
                    Case "LIBRARY MAIL"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceLibrary
                    Case "MEDIA MAIL", "MEDIAMAIL"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceMedia
                    Case "PARCEL POST", "PARCELPOST"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceParcel
                    Case "PRIORITY MAIL", "PRIORITY", "PRIORITYFRENV", "PRIORITYFRBOX"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServicePriority
                    Case "FIRST"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceFirstClass
                    Case "INTLGEM"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalExpress
                    Case "INTLGPM", "INTLGPMFRSMALL", "INTLGPMFRLARGE"
                        Return BVC2004Services2.ShippingMethodType2.USPostalServiceGlobalPriorityMail
                    ' An unrecognised postal service falls back to USPostalServiceParcel rather
                    ' than None, so UpdateShipment always sets a type for this carrier.
                    Case Else : Return BVC2004Services2.ShippingMethodType2.USPostalServiceParcel
                End Select
            ' An unknown carrier is treated as a store rate-table method and matched by service
            ' name alone. Anything else gives None, which UpdateShipment reads as "leave the
            ' package's type unchanged".
            Case Else
                Select Case service.Trim.ToUpper
                    Case "BV ITEM COUNT", "BY ITEM COUNT"
                        Return BVC2004Services2.ShippingMethodType2.ByItemCount
                    Case "PER ITEM", "BY ITEM"
                        Return BVC2004Services2.ShippingMethodType2.PerItem
                    Case "BY PRICE"
                        Return BVC2004Services2.ShippingMethodType2.ByPrice
                    Case "BY WEIGHT"
                        Return BVC2004Services2.ShippingMethodType2.ByWeight
                    Case Else
                        Return BVC2004Services2.ShippingMethodType2.None
                End Select
        End Select
    End Function
    ''' <summary>
    ''' Maps a store region ID to its Abbreviation in bvc_Region. It supplies the state codes shown
    ''' on new shipments and shipper addresses.
    ''' </summary>
    Private Shared Function GetBVC2004StateAbbreviation(ByVal stateCode As String) As String
        Dim cmdParameter As New SqlClient.SqlParameter("@Code", stateCode)
        Return SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select Abbreviation from bvc_Region where [ID] = @Code", cmdParameter)
    End Function
    ''' <summary>
    ''' Reverse of GetBVC2004StateAbbreviation: it tries an exact match on the upper-cased
    ''' abbreviation first, then a region Name that starts with the text. Empty input gives an empty
    ''' string without a query, and callers keep the stored state when the result is empty.
    ''' </summary>
    Private Shared Function GetBVC2004StateCode(ByVal state As String) As String
        Dim value As String = String.Empty
        If state <> String.Empty Then
            Dim cmdParameter As SqlClient.SqlParameter
            cmdParameter = New SqlClient.SqlParameter("@Abbreviation", state.ToUpper)
            value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [ID] from bvc_Region where Abbreviation = @Abbreviation", cmdParameter), String)
            If value = String.Empty Then
                cmdParameter = New SqlClient.SqlParameter("@State", String.Format("{0}%", state))
                value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [ID] from bvc_Region where [Name] like @State", cmdParameter), String)
            End If
        End If
        Return value
    End Function
    ''' <summary>
    ''' Returns the region Name found by the same two queries as GetBVC2004StateCode. Callers write
    ''' the state code and name together.
    ''' </summary>
    Private Shared Function GetBVC2004StateName(ByVal state As String) As String
        Dim value As String = String.Empty
        If state <> String.Empty Then
            Dim cmdParameter As SqlClient.SqlParameter
            cmdParameter = New SqlClient.SqlParameter("@Abbreviation", state.ToUpper)
            ' The fallback here, like GetBVC2004StateCode, matches only region names that
            ' start with the text.
            value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [Name] from bvc_Region where Abbreviation = @Abbreviation", cmdParameter), String)
            If value = String.Empty Then
                cmdParameter = New SqlClient.SqlParameter("@State", String.Format("{0}%", state))
                value = CType(SqlHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select [Name] from bvc_Region where [Name] like @State", cmdParameter), String)
            End If
        End If
        Return value
    End Function
    ''' <summary>
    ''' Builds the attention line as "First M. Last", skipping empty parts. For example, "Ann", "B",
    ''' "Cole" gives "Ann B. Cole", and an empty middle initial gives "Ann Cole". The update code
    ''' splits this text on spaces to recover the parts, reading three pieces as first name, initial
    ''' without the dot, and last name.
    ''' </summary>
    Private Shared Function GetFullName(ByVal firstname As String, ByVal mi As String, ByVal lastname As String) As String
        Dim result As String = String.Empty
        If firstname <> String.Empty Then result &= firstname & " "
        If mi <> String.Empty Then result &= mi & ". "
        Return result & lastname
    End Function
    ''' <summary>
    ''' Turns an order item's DisplayDescription into attribute rows by splitting on the literal
    ''' "&lt;br&gt;". The first piece is skipped, and each later piece becomes one attribute Name
    ''' with zero adjustments and an empty Value; for example, "Shirt&lt;br&gt;Size:
    ''' L&lt;br&gt;Color: Red" gives two rows. An empty description returns Nothing, and a
    ''' description without "&lt;br&gt;" returns an empty array.
    ''' </summary>
    Private Shared Function GetNewItemAttributesRows(ByVal data As ShipperDataset, ByVal orderItem As BVC2004Services2.OrderItem) As ShipperDataset.ItemAttributesRow()
        If orderItem.DisplayDescription = String.Empty Then Return Nothing
        Dim results As New ArrayList
        Dim optionParts() As String = System.Text.RegularExpressions.Regex.Split(orderItem.DisplayDescription, "<br>")
        For n As Integer = 1 To optionParts.Length - 1
            Dim attribute As ShipperDataset.ItemAttributesRow
            attribute = data.ItemAttributes.NewItemAttributesRow
            attribute.Name = optionParts(n)
            attribute.ItemValueAdjustment = 0
            attribute.ItemWeightAdjustment = 0
            attribute.Value = String.Empty
            results.Add(attribute)
        Next
        Return DirectCast(results.ToArray(GetType(ShipperDataset.ItemAttributesRow)), ShipperDataset.ItemAttributesRow())
    End Function
    ''' <summary>
    ''' Returns Nothing unless gift wrap is both allowed and chosen for the item. An empty message
    ''' is replaced by the text "Gift wrap", and the from and to names are always empty.
    ''' </summary>
    Private Shared Function GetNewItemGiftWrapsRow(ByVal data As ShipperDataset, ByVal orderItem As BVC2004Services2.OrderItem) As ShipperDataset.ItemGiftWrapsRow
        If Not orderItem.GiftWrapAllowed OrElse Not orderItem.GiftWrap Then Return Nothing
        Dim result As ShipperDataset.ItemGiftWrapsRow = data.ItemGiftWraps.NewItemGiftWrapsRow
        If orderItem.GiftWrapMessage = String.Empty Then
            result.Message = "Gift wrap"
        Else
            result.Message = orderItem.GiftWrapMessage
        End If
        result.WrapFrom = String.Empty
        result.WrapTo = String.Empty
        Return result
    End Function
    ''' <summary>
    ''' Builds the item row for one order item but does not add it. The product is fetched so its
    ''' current SitePrice can serve as the item Value, falling back to the order item's SitePrice
    ''' when the lookup fails. A missing ProductID throws, while a missing DisplayName is replaced
    ''' by the ProductID on the order item itself.
    ''' </summary>
    Private Shared Function GetNewItemsRow(ByVal token As BVC2004Services2.AuthenticationToken, ByVal data As ShipperDataset, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal orderItem As BVC2004Services2.OrderItem) As ShipperDataset.ItemsRow
        If token Is Nothing Then Throw New ArgumentNullException("token")
        If data Is Nothing Then Throw New ArgumentNullException("data")
        If shipment Is Nothing Then Throw New ArgumentNullException("shipment")
        If orderItem Is Nothing Then Throw New ArgumentNullException("orderItem")
        If orderItem.ProductID = String.Empty Then Throw New ArgumentNullException("orderItem.ProductID")
        If orderItem.DisplayName = String.Empty Then orderItem.DisplayName = orderItem.ProductID
        Dim result As ShipperDataset.ItemsRow = data.Items.NewItemsRow

        Dim product As BVC2004Services2.Product
        Try
            product = BVC2004ServiceAccess.Catalog_Products_GetProduct(token, orderItem.ProductID)
        Catch ex As Exception
            product = Nothing
        End Try

        result.Code = orderItem.ProductID
        result.Cost = orderItem.SiteCost
        ' The drop-shipper name comes from the vendor or manufacturer whose ID is in
        ' DropShipAddressID. ShipFromSite, or a lookup that returns Nothing, leaves it empty, and
        ' other modes assign nothing here.
        Select Case orderItem.DropShipMode
            Case BVC2004Services2.DropShipMode.ShipFromSite
                result.DropShipper = String.Empty
            Case BVC2004Services2.DropShipMode.ShipFromVendor
                Dim vendor As BVC2004Services2.Vendor = BVC2004ServiceAccess.Vendors_GetVendor(token, orderItem.DropShipAddressID)
                If vendor Is Nothing Then
                    result.DropShipper = String.Empty
                Else
                    result.DropShipper = vendor.DisplayName
                End If
            Case BVC2004Services2.DropShipMode.ShipFromManufacturer
                Dim manufacturer As BVC2004Services2.Manufacturer = BVC2004ServiceAccess.Manufacturers_GetManufacturer(token, orderItem.DropShipAddressID)
                If manufacturer Is Nothing Then
                    result.DropShipper = String.Empty
                Else
                    result.DropShipper = manufacturer.DisplayName
                End If
        End Select
        result.Height = orderItem.Height
        result.Length = orderItem.Length
        result.Name = orderItem.DisplayName
        result.Price = orderItem.AdjustedSitePrice

        result.Quantity = orderItem.Qty
        ' ShipmentQuantity is what remains to ship: Qty 5 with QtyShipped 2 gives 3. For a fully
        ' shipped item, InProcess and BackOrdered statuses still get Qty minus QtyShipped, and
        ' only BackOrdered sets ShipmentIsBackorder. In any other status these three fields are
        ' not assigned here.
        If orderItem.QtyShipped < orderItem.Qty Then
            result.ShipmentIsBackorder = False
            result.BackorderShipmentQuantity = 0
            result.ShipmentQuantity = orderItem.Qty - orderItem.QtyShipped
        ElseIf orderItem.StatusCode = BVC2004Services2.OrderItemStatusCode.InProcess Then
            result.ShipmentIsBackorder = False
            result.BackorderShipmentQuantity = 0
            result.ShipmentQuantity = orderItem.Qty - orderItem.QtyShipped
        ElseIf orderItem.StatusCode = BVC2004Services2.OrderItemStatusCode.BackOrdered Then
            result.ShipmentIsBackorder = True
            result.BackorderShipmentQuantity = 0
            result.ShipmentQuantity = orderItem.Qty - orderItem.QtyShipped
        End If

        ' StoreShipmentID ties the item to its shipment row, which holds the package ID.
        result.StoreShipmentID = shipment.StoreShipmentID
        If product Is Nothing Then
            result.Value = orderItem.SitePrice
        Else
            result.Value = product.SitePrice
        End If
        result.Weight = orderItem.Weight
        result.Width = orderItem.Width
        Return result
    End Function
    ''' <summary>
    ''' Fills a new shipment row from one order and one of its packages and returns it unattached
    ''' for the caller to add. Quantity, value and weight start at zero for AddItem to accumulate.
    ''' StoreShipmentID holds the package ID, which every later update uses to find the package and
    ''' its order.
    ''' </summary>
    Private Shared Function GetNewShipmentsRow(ByVal token As BVC2004Services2.AuthenticationToken, ByVal data As ShipperDataset, ByVal order As BVC2004Services2.Order, ByVal package As BVC2004Services2.Package) As ShipperDataset.ShipmentsRow
        Dim result As ShipperDataset.ShipmentsRow = data.Shipments.NewShipmentsRow

        ' The order time is stored in UTC.
        result.OrderDate = order.TimeOfOrder.ToUniversalTime
        result.OrderID = Convert.ToString(order.ID)
        result.OrderNumber = order.CompletedOrderID
        ' Payment counts as pending for any status other than Charged. PostProcessShipment can set
        ' Charged when the client reports the payment as done.
        result.PaymentIsPending = (order.PaymentStatus <> BVC2004Services2.OrderPaymentStatus.Charged)
        result.ShipmentInstructions = order.Instructions
        result.ShipmentIsPending = True
        ' The carrier comes from the package's service code: the code is matched to a store method
        ' ID, that method's type is read, and the type is named. A Nothing or empty code leaves
        ' the carrier empty.
        If package.ShippingServiceCode Is Nothing OrElse package.ShippingServiceCode = String.Empty Then
            result.ShipmentCarrier = String.Empty
        Else
            result.ShipmentCarrier = GetBVC2004ShipmentCarrier(GetBVC2004ShippingTypeByCode(token, package.ShippingServiceCode))
        End If
        result.ShipmentMethod = RemoveTags(package.ShippingMethodName)
        ' ShipmentPrice adds the discounts back onto the subtotal, and the discount is reported
        ' separately. A SubTotal of 90 with OrderDiscountsTotal 10 gives a price of 100 and a
        ' discount of 10.
        result.ShipmentPrice = order.SubTotal + order.OrderDiscountsTotal
        result.ShipmentPriceDiscount = order.OrderDiscountsTotal
        result.ShipmentQuantity = 0
        result.ShipmentShippingCharge = package.ShippingCost
        result.ShipmentValue = 0
        result.ShipmentWeight = 0

        result.ShipFromCompany = DecodeBVC2004AddressField(package.SourceAddress.CompanyName)
        result.ShipFromAttention = GetFullName( _
            DecodeBVC2004AddressField(package.SourceAddress.FirstName), _
            DecodeBVC2004AddressField(package.SourceAddress.MiddleInitial), _
            DecodeBVC2004AddressField(package.SourceAddress.LastName))
        result.ShipFromAddress1 = DecodeBVC2004AddressField(package.SourceAddress.StreetLine1)
        result.ShipFromAddress2 = DecodeBVC2004AddressField(package.SourceAddress.StreetLine2)
        result.ShipFromCity = DecodeBVC2004AddressField(package.SourceAddress.City)
        ' Countries use the store service's ISO code here, while states use the bvc_Region
        ' abbreviation lookup.
        result.ShipFromCountry = BVC2004ServiceAccess.Countries_GetISOCode(token, package.SourceAddress.CountryCode)
        ' Each shipment reads the OrderUpdateFrom setting again, which means one query per
        ' package.
        result.ShipFromEmail = GetPrimaryEmail()
        result.ShipFromFax = package.SourceAddress.FaxNumber
        result.ShipFromPhone = package.SourceAddress.PhoneNumber
        result.ShipFromState = GetBVC2004StateAbbreviation(package.SourceAddress.StateCode)
        result.ShipFromZip = package.SourceAddress.PostalCode

        result.ShipToCompany = DecodeBVC2004AddressField(package.DestinationAddress.CompanyName)
        result.ShipToAttention = GetFullName( _
            DecodeBVC2004AddressField(package.DestinationAddress.FirstName), _
            DecodeBVC2004AddressField(package.DestinationAddress.MiddleInitial), _
            DecodeBVC2004AddressField(package.DestinationAddress.LastName))
        result.ShipToAddress1 = DecodeBVC2004AddressField(package.DestinationAddress.StreetLine1)
        result.ShipToAddress2 = DecodeBVC2004AddressField(package.DestinationAddress.StreetLine2)
        result.ShipToCity = DecodeBVC2004AddressField(package.DestinationAddress.City)
        result.ShipToCountry = BVC2004ServiceAccess.Countries_GetISOCode(token, package.DestinationAddress.CountryCode)
        ' The order's UserName serves as both the ship-to and the bill-to email address.
        result.ShipToEmail = order.UserName
        result.ShipToFax = package.DestinationAddress.FaxNumber
        result.ShipToPhone = package.DestinationAddress.PhoneNumber
        result.ShipToState = GetBVC2004StateAbbreviation(package.DestinationAddress.StateCode)
        result.ShipToZip = package.DestinationAddress.PostalCode

        result.BillToCompany = DecodeBVC2004AddressField(order.BillingAddress.CompanyName)
        result.BillToAttention = GetFullName( _
            DecodeBVC2004AddressField(order.BillingAddress.FirstName), _
            DecodeBVC2004AddressField(order.BillingAddress.MiddleInitial), _
            DecodeBVC2004AddressField(order.BillingAddress.LastName))
        result.BillToAddress1 = DecodeBVC2004AddressField(order.BillingAddress.StreetLine1)
        result.BillToAddress2 = DecodeBVC2004AddressField(order.BillingAddress.StreetLine2)
        result.BillToCity = DecodeBVC2004AddressField(order.BillingAddress.City)
        result.BillToCountry = BVC2004ServiceAccess.Countries_GetISOCode(token, order.BillingAddress.CountryCode)
        result.BillToEmail = order.UserName
        result.BillToFax = order.BillingAddress.FaxNumber
        result.BillToPhone = order.BillingAddress.PhoneNumber
        result.BillToState = GetBVC2004StateAbbreviation(order.BillingAddress.StateCode)
        result.BillToZip = order.BillingAddress.PostalCode

        ' Notification and insurance are requested on every new shipment.
        result.ShipNotificationIsRequested = True
        result.ShipmentIsInsured = True
        result.StoreShipmentID = Convert.ToString(package.ID)

        Return result
    End Function
    ''' <summary>
    ''' Returns the Product value of the executing assembly's AssemblyProductAttribute, cached in
    ''' _productName. It prefixes every order note and event-log message written here.
    ''' </summary>
    Public Shared Function GetProductName() As String
        If _productName = String.Empty Then
            Dim attribute As Object
            For Each attribute In System.Reflection.Assembly.GetExecutingAssembly.GetCustomAttributes(False)
                If TypeOf (attribute) Is System.Reflection.AssemblyProductAttribute Then
                    _productName = CType(attribute, System.Reflection.AssemblyProductAttribute).Product
                    Exit For
                End If
            Next
        End If
        Return _productName
    End Function
    ''' <summary>
    ''' Checks whether a shipment row's current ShipTo values already match a store address,
    ''' ignoring case, and returns False at the first difference. The attention text is split on
    ''' spaces like GetFullName output: "Ann B. Cole" gives first name Ann, initial B and last name
    ''' Cole, and "Ann Cole" gives no initial. Country and state are converted to store codes before
    ''' comparing. A null row field matches only an empty address field, and phone and fax are not
    ''' compared.
    ''' </summary>
    Private Shared Function NewAddressesAreEqual(ByVal address As BVC2004Services2.Address, ByVal row As DataRow) As Boolean
        Dim firstname As String = String.Empty
        Dim mi As String
        Dim lastname As String = String.Empty
        mi = String.Empty
        Dim parts() As String = New String() {}
        If Not row.IsNull("ShipToAttention") Then
            parts = row("ShipToAttention").ToString.Split(CType(" ", Char))
        End If
        If parts.Length > 0 Then firstname = parts(0)
        If parts.Length > 1 Then lastname = parts(1)
        If parts.Length > 2 Then mi = parts(1).Replace(".", String.Empty)
        If parts.Length > 2 Then lastname = parts(2)
        If String.Compare(firstname, address.FirstName, True) <> 0 Then Return False
        If String.Compare(mi, address.MiddleInitial, True) <> 0 Then Return False
        If String.Compare(lastname, address.LastName, True) <> 0 Then Return False
        If row.IsNull("ShipToCity") Then
            If address.City <> String.Empty Then Return False
        ElseIf String.Compare(row("ShipToCity").ToString, address.City, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToCompany") Then
            If address.CompanyName <> String.Empty Then Return False
        ElseIf String.Compare(row("ShipToCompany").ToString, address.CompanyName, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToCountry") Then
            If address.CountryCode <> String.Empty Then Return False
        ElseIf String.Compare(GetBVC2004CountryCode(row("ShipToCountry").ToString), address.CountryCode, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToZip") Then
            If address.PostalCode <> String.Empty Then Return False
        ElseIf String.Compare(row("ShipToZip").ToString, address.PostalCode, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToState") Then
            If address.StateCode <> String.Empty Then Return False
        ElseIf String.Compare(GetBVC2004StateCode(row("ShipToState").ToString), address.StateCode, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToAddress1") Then
            If address.StreetLine1 <> String.Empty Then Return False
        ElseIf String.Compare(row("ShipToAddress1").ToString, address.StreetLine1, True) <> 0 Then
            Return False
        End If
        If row.IsNull("ShipToAddress2") Then
            If address.StreetLine2 <> String.Empty Then Return False
        ElseIf String.Compare(row("ShipToAddress2").ToString, address.StreetLine2, True) <> 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same comparison as NewAddressesAreEqual, but against the row's Original version, the values
    ''' it held when loaded. PostProcessShipment uses it to find the address-book entry that matched
    ''' the shipment before the client edited it. Any exception, such as reading a row with no
    ''' Original version, yields False.
    ''' </summary>
    Private Shared Function OriginalAddressesAreEqual(ByVal address As BVC2004Services2.Address, ByVal row As DataRow) As Boolean
        Try
            Dim firstname As String = String.Empty
            Dim mi As String
            Dim lastname As String
            mi = String.Empty
            lastname = String.Empty
            Dim parts() As String = New String() {}
            If Not row.IsNull(row.Table.Columns("ShipToAttention"), DataRowVersion.Original) Then
                parts = row("ShipToAttention", DataRowVersion.Original).ToString.Split(CType(" ", Char))
            End If
            If parts.Length > 0 Then firstname = parts(0)
            If parts.Length > 1 Then lastname = parts(1)
            If parts.Length > 2 Then mi = parts(1).Replace(".", String.Empty)
            If parts.Length > 2 Then lastname = parts(2)
            If String.Compare(firstname, address.FirstName, True) <> 0 Then Return False
            If String.Compare(mi, address.MiddleInitial, True) <> 0 Then Return False
            If String.Compare(lastname, address.LastName, True) <> 0 Then Return False
            If row.IsNull(row.Table.Columns("ShipToCity"), DataRowVersion.Original) Then
                If address.City <> String.Empty Then Return False
            ElseIf String.Compare(row("ShipToCity", DataRowVersion.Original).ToString, address.City, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToCompany"), DataRowVersion.Original) Then
                If address.CompanyName <> String.Empty Then Return False
            ElseIf String.Compare(row("ShipToCompany", DataRowVersion.Original).ToString, address.CompanyName, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToCountry"), DataRowVersion.Original) Then
                If address.CountryCode <> String.Empty Then Return False
            ElseIf String.Compare(GetBVC2004CountryCode(row("ShipToCountry", DataRowVersion.Original).ToString), address.CountryCode, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToZip"), DataRowVersion.Original) Then
                If address.PostalCode <> String.Empty Then Return False
            ElseIf String.Compare(row("ShipToZip", DataRowVersion.Original).ToString, address.PostalCode, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToState"), DataRowVersion.Original) Then
                If address.StateCode <> String.Empty Then Return False
            ElseIf String.Compare(GetBVC2004StateCode(row("ShipToState", DataRowVersion.Original).ToString), address.StateCode, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToAddress1"), DataRowVersion.Original) Then
                If address.StreetLine1 <> String.Empty Then Return False
            ElseIf String.Compare(row("ShipToAddress1", DataRowVersion.Original).ToString, address.StreetLine1, True) <> 0 Then
                Return False
            End If
            If row.IsNull(row.Table.Columns("ShipToAddress2"), DataRowVersion.Original) Then
                If address.StreetLine2 <> String.Empty Then Return False
            ElseIf String.Compare(row("ShipToAddress2", DataRowVersion.Original).ToString, address.StreetLine2, True) <> 0 Then
                Return False
            End If
            Return True
        Catch
            Return False
        End Try
    End Function
#End Region
#Region "SendReceiveShipments helpers"
    ''' <summary>
    ''' Pushes conflicts the client has resolved back to the store. Only rows with ConflictType
    ''' None, StageID 4 and a non-negative StoreShipmentID are applied. Each is copied into a
    ''' scratch Shipments table and passed straight to UpdateShipment without verification. A
    ''' failing row is skipped silently.
    ''' </summary>
    Private Shared Sub ProcessConflictResolutions(ByVal token As BVC2004Services2.AuthenticationToken, ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        Dim resolvedShipments As ShipperDataset
        If changes Is Nothing Then Exit Sub
        Try
            resolvedShipments = New ShipperDataset
            For Each row As ShipperDataset.ShipmentConflictsRow In changes.ShipmentConflicts.Select(String.Format("ConflictType = {0} AND StageID = 4", Convert.ToInt32(ShipperDataset.ConflictTypes.None)))
                If Convert.ToInt32(row.StoreShipmentID) > -1 Then
                    Try
                        ' Values are copied by position through ItemArray, so the columns of the
                        ' two tables must line up.
                        Dim shipment As ShipperDataset.ShipmentsRow = DirectCast(resolvedShipments.Shipments.Rows.Add(row.ItemArray), ShipperDataset.ShipmentsRow)
                        UpdateShipment(token, shipment)
                    Catch ex As Exception
                        ' failed, ignore this row
                    End Try
                End If
            Next
            ' The whole table is cleared even when some rows failed or were not selected, so none
            ' of them comes back from this step.
            changes.ShipmentConflicts.Clear()
        Finally
            If Not resolvedShipments Is Nothing Then resolvedShipments.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Applies each shipment row staged with StageID 4. A row that verifies and updates is copied
    ''' to ShipmentUpdates, post-processed and then deleted from Shipments. PostProcessShipment
    ''' handles its own errors, so any row that UpdateShipment accepted is deleted. A failing row
    ''' stays, and its values are copied into ShipmentConflicts with a ConflictType and ConflictText
    ''' chosen by the exception. Select returns a fixed array, so deleting rows inside the loop does
    ''' not disturb the iteration.
    ''' </summary>
    Private Shared Sub ProcessUpdates(ByVal token As BVC2004Services2.AuthenticationToken, ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        If changes Is Nothing Then Exit Sub
        For Each shipmentUpdate As ShipperDataset.ShipmentsRow In changes.Shipments.Select("StageID=4")
            Try
                ' this code might add a ShipmentConflictsRow
                VerifyShipmentForUpdate(token, shipmentUpdate)

                ' processes shipment update into BVC2004 order package
                UpdateShipment(token, shipmentUpdate)

                ' save shipment update in change dataset
                changes.ShipmentUpdates.Rows.Add(shipmentUpdate.ItemArray)

                ' execute post-processing tasks such as charging credit cards
                PostProcessShipment(token, shipmentUpdate, options)

                ' delete successfully updated row
                shipmentUpdate.Delete()
            Catch malExc As MalformedShipmentException
                ' ConflictType is set on the source row before its values are copied, so the
                ' conflict row inherits it. Each handler below follows the same pattern, again
                ' copying by column position.
                malExc.Shipment.ConflictType = ShipperDataset.ConflictTypes.MalformedShipment
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(malExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.ConflictText = malExc.ConflictText
            Catch cancExc As OrderCancelledException
                ' The conflict row is presented as a void shipment with carrier, method, tracking
                ' number and ship date cleared and pending off, so the client sees the package as
                ' cancelled.
                cancExc.Shipment.ConflictType = ShipperDataset.ConflictTypes.OrderCancelled
                cancExc.Shipment.OrderIsVoid = False
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(cancExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.OrderIsVoid = True
                row.ShipmentCarrier = String.Empty
                row.ShipmentMethod = String.Empty
                row.ShipmentTrackingNumber = String.Empty
                row.SetShipmentShipDateNull()
                row.ShipmentIsPending = False
                row.ConflictText = "The order for this shipment was cancelled."
            Catch servExc As ShipmentStatusMismatchException
                ' The conflict row carries the store's current carrier, method, tracking number
                ' and ship date, so the client can compare them with its own values.
                servExc.Shipment.ConflictType = ShipperDataset.ConflictTypes.StatusMismatch
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(servExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.OrderIsVoid = False
                row.ShipmentCarrier = servExc.ShipmentCarrier
                row.ShipmentMethod = servExc.ShipmentMethod
                row.ShipmentTrackingNumber = servExc.ShipmentTrackingNumber
                row.ShipmentShipDate = servExc.ShipmentShipDate
                row.ShipmentIsPending = servExc.ShipmentIsPending
                row.ConflictText = "The shipment status in the store has changed since you last updated."
            Catch unkExc As UnknownShipmentIDException
                ' The message names the recipient, place and tracking number so the user can
                ' identify a shipment whose package ID matches nothing in the store.
                unkExc.Shipment.ConflictType = ShipperDataset.ConflictTypes.UnknownShipmentID
                Dim conflictRow As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(unkExc.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                conflictRow.ConflictText = String.Format("The shipment to {0} in {1}, {2} with tracking number {3} was not found. The shipment id [{4}] does not match any shipment in the store.", _
                    unkExc.Shipment.ShipToAttention, _
                    unkExc.Shipment.ShipToCity, _
                    unkExc.Shipment.ShipToState, _
                    unkExc.Shipment.ShipmentTrackingNumber, _
                    unkExc.Shipment.StoreShipmentID)
            Catch ex As Exception
                ' move unknown shipment to change conflict table
                shipmentUpdate.ConflictType = ShipperDataset.ConflictTypes.UnknownError
                ' Errors from UpdateShipment arrive here wrapped as "Can not update package N.",
                ' as do the invalid-status errors from VerifyShipmentForUpdate. The exception
                ' message becomes the ConflictText.
                Dim row As ShipperDataset.ShipmentConflictsRow = DirectCast(changes.ShipmentConflicts.Rows.Add(shipmentUpdate.ItemArray), ShipperDataset.ShipmentConflictsRow)
                row.ConflictText = ex.Message
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Compares a staged shipment with the store before it is applied, and throws a typed exception
    ''' describing any conflict. The order status is read from bvc_Order through the package link.
    ''' On a cancelled order a void shipment passes, while a non-void one raises
    ''' OrderCancelledException. For InProcess or Completed orders the package's tracking number,
    ''' ship date, carrier and method are read and compared; ShoppingCart and unknown statuses throw
    ''' ApplicationException.
    ''' </summary>
    Private Shared Sub VerifyShipmentForUpdate(ByVal token As BVC2004Services2.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow)
        Dim ds As DataSet
        Try
            Dim cmdParameter As SqlClient.SqlParameter
            Dim bvcOrderStatus As Integer
            Dim storeShipmentCarrier As String
            Dim storeShipmentTrackingNumber As String
            Dim storeShipmentMethod As String
            Dim storeShipmentShipDate As DateTime
            Dim shipVariesFromStore As Boolean

            ' correct for nulls
            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False
            If shipment.IsShipmentTrackingNumberNull Then shipment.ShipmentTrackingNumber = String.Empty

            storeShipmentCarrier = String.Empty
            storeShipmentTrackingNumber = String.Empty
            storeShipmentMethod = String.Empty
            storeShipmentShipDate = DateTime.MinValue
            shipVariesFromStore = False

            cmdParameter = New SqlClient.SqlParameter("@PackageID", SqlDbType.Int)
            cmdParameter.Value = shipment.StoreShipmentID
            ds = SqlHelper.ExecuteDataset(GetConnectionString, CommandType.Text, "select StatusCode from bvc_Order where bvc_Order.ID in (select OrderID from bvc_PackageXOrder where PackageID=@PackageID)", cmdParameter)
            ' No linked order means the package ID is unknown to the store. Only the first row's
            ' StatusCode is used.
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Throw New UnknownShipmentIDException(shipment)
            bvcOrderStatus = Convert.ToInt32(ds.Tables(0).Rows(0)("StatusCode"))
            Select Case bvcOrderStatus
                ' The bare codes 100 and 200, and below them Cancelled (-1) and 999, are all
                ' handled as cancelled orders.
                Case 100, 200
                    ' order has been cancelled
                    If shipment.ShipmentIsVoid Then
                        ' void; don't need to do anything
                    Else
                        ' we've just discovered the shipment when it's already voided
                        Throw New OrderCancelledException(shipment)
                    End If
                Case BVC_OrderStatus.Cancelled, 999
                    If shipment.ShipmentIsVoid Then
                        ' void; don't need to do anything
                    Else
                        Throw New OrderCancelledException(shipment)
                    End If
                Case BVC_OrderStatus.Completed, BVC_OrderStatus.InProcess
                    ' check on shipping status
                    Dim package As BVC2004Services2.Package
                    package = BVC2004ServiceAccess.Packages_GetPackageByID(token, Convert.ToInt32(shipment.StoreShipmentID))
                    If package Is Nothing Then Throw New UnknownShipmentIDException(shipment)
                    storeShipmentTrackingNumber = package.TrackingNumber
                    ' A package without a tracking number gets DateTime.MinValue as its ship date,
                    ' which turns off the date check below.
                    If storeShipmentTrackingNumber = String.Empty Then storeShipmentShipDate = DateTime.MinValue Else storeShipmentShipDate = package.ShipDate
                    storeShipmentMethod = BVC2004ServiceAccess.ShippingServices_GetShippingMethodTypeName(token, package.ShippingType)
                    ' A type name such as "UPS - Ground" splits at the dash into carrier "UPS" and
                    ' method "Ground". With more than one dash, only the second piece becomes the
                    ' method. Names without a dash take the carrier from the type itself.
                    If storeShipmentMethod.IndexOf("-"c) > -1 Then
                        storeShipmentCarrier = storeShipmentMethod.Split(CType("-", Char))(0).Trim
                        storeShipmentMethod = storeShipmentMethod.Split(CType("-", Char))(1).Trim
                    Else
                        storeShipmentCarrier = GetBVC2004ShipmentCarrier(package.ShippingType)
                    End If
                    shipVariesFromStore = False
                    ' If any item in the package has QtyShipped below Qty, shipVariesFromStore
                    ' becomes True and every comparison below is skipped, so the update goes
                    ' through without them.
                    Dim items() As BVC2004Services2.OrderItem = BVC2004ServiceAccess.Packages_GetOrderItems(token, Convert.ToInt32(shipment.StoreShipmentID))
                    If Not items Is Nothing Then
                        For Each item As BVC2004Services2.OrderItem In items
                            If item.QtyShipped < item.Qty Then
                                shipVariesFromStore = True
                            End If
                        Next
                    End If
                    If Not shipVariesFromStore Then
                        ' When the client voids a package whose items the store lists as fully
                        ' shipped, a differing tracking number (compared without regard to case)
                        ' counts as a mismatch.
                        If shipment.ShipmentIsVoid Then
                            If String.Compare(shipment.ShipmentTrackingNumber, storeShipmentTrackingNumber, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                                ' if it's got a disagreeing tracking number, it's definitely got a mismatch
                                Throw New ShipmentStatusMismatchException(shipment, storeShipmentCarrier, shipVariesFromStore, storeShipmentMethod, storeShipmentShipDate, storeShipmentTrackingNumber)
                            End If
                        Else
                            ' shipment is not void; something is set on it; should match
                            If shipment.ShipmentCarrier <> String.Empty AndAlso storeShipmentCarrier <> String.Empty Then
                                ' Carriers are compared only when both sides name one, so an empty
                                ' client carrier never conflicts.
                                If String.Compare(shipment.ShipmentCarrier, storeShipmentCarrier, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                                    Throw New ShipmentStatusMismatchException(shipment, storeShipmentCarrier, shipVariesFromStore, storeShipmentMethod, storeShipmentShipDate, storeShipmentTrackingNumber)
                                End If
                            End If
                            If storeShipmentTrackingNumber <> String.Empty Then
                                If String.Compare(shipment.ShipmentTrackingNumber, storeShipmentTrackingNumber, True, System.Globalization.CultureInfo.InvariantCulture) <> 0 Then
                                    ' if it's got a disagreeing tracking number, it's definitely got a mismatch
                                    Throw New ShipmentStatusMismatchException(shipment, storeShipmentCarrier, shipVariesFromStore, storeShipmentMethod, storeShipmentShipDate, storeShipmentTrackingNumber)
                                End If
                                ' but shipping method codes can be created in Ship Manager, so we don't check for those
                            End If
                            If Not storeShipmentShipDate = DateTime.MinValue Then
                                ' Ship dates are compared by calendar date only, so different
                                ' times on the same day match.
                                If shipment.ShipmentShipDate.Date <> storeShipmentShipDate.Date Then
                                    Throw New ShipmentStatusMismatchException(shipment, storeShipmentCarrier, shipVariesFromStore, storeShipmentMethod, storeShipmentShipDate, storeShipmentTrackingNumber)
                                End If
                            End If
                        End If
                    End If
                Case BVC_OrderStatus.ShoppingCart
                    Throw New ApplicationException(String.Format("Invalid order status for package {0}", shipment.StoreShipmentID))
                Case Else
                    Throw New ApplicationException(String.Format("Invalid order status for package {0}", shipment.StoreShipmentID))
            End Select
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one shipment into the store package and its order: item shipped quantities, tracking
    ''' number, destination address, shipping type and ship date. It then saves the package and the
    ''' order and asks the store to re-evaluate shipping and completion status. A void shipment
    ''' clears the tracking number and resets shipped quantities but leaves the address, type and
    ''' dates alone. Any failure is rethrown as an ApplicationException naming the package.
    ''' </summary>
    Private Shared Sub UpdateShipment(ByVal token As BVC2004Services2.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow)
        Try
            ' correct for nulls
            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False

            ' get order from bvc2004
            Dim orderID As Integer = BVC2004MissingServices.Packages_GetOrderID(Convert.ToInt32(shipment.StoreShipmentID))
            Dim order As BVC2004Services2.Order = BVC2004ServiceAccess.Orders_GetExistingOrder(token, orderID)

            Dim package As BVC2004Services2.Package
            package = BVC2004ServiceAccess.Packages_GetPackageByID(token, Convert.ToInt32(shipment.StoreShipmentID))

            If order Is Nothing Then Throw New ApplicationException("The order is missing.")
            If package Is Nothing Then Throw New ApplicationException("The package is missing.")

            ' make modifications
            ' item shipment quantities
            If Not order.Items Is Nothing Then
                For Each item As BVC2004Services2.OrderItem In order.Items
                    If item.PackageID = Convert.ToInt32(shipment.StoreShipmentID) Then
                        ' Void shipments reset QtyShipped to 0 and all others set it to Qty,
                        ' whether or not the shipment is a backorder. These changes live on
                        ' order.Items and are saved with the order below.
                        If shipment.ShipmentIsBackorder Then
                            If shipment.ShipmentIsVoid Then
                                item.QtyShipped = 0
                            Else
                                item.QtyShipped = item.Qty
                            End If
                        ElseIf shipment.ShipmentIsVoid Then
                            item.QtyShipped = 0
                        Else
                            item.QtyShipped = item.Qty
                        End If
                    End If
                Next
            End If

            ' tracking number
            If shipment.ShipmentIsVoid Then
                package.TrackingNumber = String.Empty
            Else
                If shipment.IsShipmentTrackingNumberNull Then
                    package.TrackingNumber = String.Empty
                Else
                    package.TrackingNumber = shipment.ShipmentTrackingNumber
                End If
            End If

            ' destination address
            If Not shipment.ShipmentIsVoid AndAlso Not NewAddressesAreEqual(package.DestinationAddress, shipment) Then
                ' correcting name data for database
                Dim firstname As String = String.Empty
                ' This block runs only for a non-void shipment whose address differs from the
                ' current destination, so unchanged shipments add no note. The attention line is
                ' split on spaces: "Ann B. Cole" gives first name Ann, initial B and last name
                ' Cole.
                Dim mi As String
                Dim lastname As String = String.Empty
                mi = String.Empty
                Dim parts() As String = New String() {}
                If Not shipment.IsShipToAttentionNull Then parts = shipment.ShipToAttention.Split(CType(" ", Char))
                If parts.Length > 0 Then firstname = parts(0)
                If parts.Length > 1 Then lastname = parts(1)
                If parts.Length > 2 Then mi = parts(1).Replace(".", String.Empty)
                If parts.Length > 2 Then lastname = parts(2)
                ' add data
                package.DestinationAddress.FirstName = firstname
                package.DestinationAddress.MiddleInitial = mi
                package.DestinationAddress.LastName = lastname
                If shipment.IsShipToCityNull Then package.DestinationAddress.City = String.Empty Else package.DestinationAddress.City = shipment.ShipToCity
                If shipment.IsShipToCompanyNull Then package.DestinationAddress.CompanyName = String.Empty Else package.DestinationAddress.CompanyName = shipment.ShipToCompany
                ' Country and state are replaced only when the lookup finds a store code, so an
                ' unrecognised value keeps the old code and name instead of blanking them.
                If Not shipment.IsShipToCountryNull Then
                    Dim countryCode As String
                    countryCode = GetBVC2004CountryCode(shipment.ShipToCountry)
                    If countryCode <> String.Empty Then
                        package.DestinationAddress.CountryCode = countryCode
                        package.DestinationAddress.CountryName = GetBVC2004CountryName(shipment.ShipToCountry)
                    End If
                End If
                If shipment.IsShipToFaxNull Then package.DestinationAddress.FaxNumber = String.Empty Else package.DestinationAddress.FaxNumber = shipment.ShipToFax
                If shipment.IsShipToPhoneNull Then package.DestinationAddress.PhoneNumber = String.Empty Else package.DestinationAddress.PhoneNumber = shipment.ShipToPhone
                If shipment.IsShipToZipNull Then package.DestinationAddress.PostalCode = String.Empty Else package.DestinationAddress.PostalCode = shipment.ShipToZip
                If Not shipment.IsShipToStateNull Then
                    Dim stateCode As String
                    stateCode = GetBVC2004StateCode(shipment.ShipToState)
                    If stateCode <> String.Empty Then
                        package.DestinationAddress.StateCode = stateCode
                        package.DestinationAddress.StateName = GetBVC2004StateName(shipment.ShipToState)
                    End If
                End If
                If shipment.IsShipToAddress1Null Then package.DestinationAddress.StreetLine1 = String.Empty Else package.DestinationAddress.StreetLine1 = shipment.ShipToAddress1
                If shipment.IsShipToAddress2Null Then package.DestinationAddress.StreetLine2 = String.Empty Else package.DestinationAddress.StreetLine2 = shipment.ShipToAddress2
                AddOrderNote(token, order, String.Format("{0}: Package ID #{1} destination address changed.", GetProductName, package.ID))
            End If

            ' method
            If Not shipment.ShipmentIsVoid Then
                Dim methodType As BVC2004Services2.ShippingMethodType2 = BVC2004Services2.ShippingMethodType2.None
                ' Processor and service take precedence when both are filled; otherwise carrier
                ' and method are used if either is set. A None result leaves the package's
                ' shipping type unchanged, and an actual change is recorded in an order note
                ' naming both types.
                If shipment.ShipmentProcessor <> String.Empty AndAlso shipment.ShipmentService <> String.Empty Then
                    methodType = GetBVC2004ShippingTypeByCarrierAndService(token, shipment.ShipmentProcessor, shipment.ShipmentService)
                ElseIf shipment.ShipmentCarrier <> String.Empty OrElse shipment.ShipmentMethod <> String.Empty Then
                    methodType = GetBVC2004ShippingTypeByCarrierAndService(token, shipment.ShipmentCarrier, shipment.ShipmentMethod)
                End If
                If methodType <> BVC2004Services2.ShippingMethodType2.None Then
                    If package.ShippingType <> methodType Then
                        AddOrderNote(token, order, String.Format("{0}: Package ID #{1} shipping type changed from {2} to {3}.", GetProductName, package.ID, BVC2004ServiceAccess.ShippingServices_GetShippingMethodTypeName(token, package.ShippingType), BVC2004ServiceAccess.ShippingServices_GetShippingMethodTypeName(token, methodType)))
                    End If
                    package.ShippingType = methodType
                End If
            End If

            ' ship date
            If Not shipment.ShipmentIsVoid Then
                ' A missing ship date means now, and the estimated delivery date is set to the
                ' ship date plus five days.
                If shipment.IsShipmentShipDateNull Then package.ShipDate = DateTime.Now Else package.ShipDate = shipment.ShipmentShipDate
                package.EstimatedDeliveryDate = package.ShipDate.AddDays(5)
            End If

            ' update tracking, ship date, etc and save changes in bvc2004
            If BVC2004ServiceAccess.Packages_Update(token, package) Then
                If shipment.ShipmentIsVoid Then
                    AddOrderNote(token, order, String.Format("{0}: Package ID #{1} marked as unshipped and tracking cleared.", GetProductName, package.ID))
                Else
                    AddOrderNote(token, order, String.Format("{0}: Package ID #{1} marked as shipped and tracking updated.", GetProductName, package.ID))
                End If
            Else
                ' failed to update
                Throw New ApplicationException("Packages_Update failed.")
            End If

            ' Saving the order persists the QtyShipped changes made above, after which the store
            ' re-evaluates the order's shipping and completion status.
            If Not BVC2004ServiceAccess.Orders_SaveOrderWithoutCalculation(token, order) Then
                Throw New ApplicationException("SaveOrderWithoutCalculation failed.")
            End If
            BVC2004ServiceAccess.Orders_EvaluateOrderShippingStatus(token, order.ID)
            BVC2004ServiceAccess.Orders_EvaluateOrderCompleteStatus(token, order.ID)
        Catch ex As Exception
            ' Wrapping gives ProcessUpdates one message per failed package, and that message
            ' becomes the conflict text.
            Throw New ApplicationException(String.Format("Can not update package {0}.", shipment.StoreShipmentID), ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the optional follow-up steps for a shipment that has been applied: marking payment as
    ''' charged, emailing the customer and updating the customer's address book. Each step is
    ''' switched on by options and skipped for void shipments. Nothing thrown here reaches the
    ''' caller; an unreadable order or any other error is written to the event log instead.
    ''' </summary>
    Private Shared Sub PostProcessShipment(ByVal token As BVC2004Services2.AuthenticationToken, ByVal shipment As ShipperDataset.ShipmentsRow, ByVal options As SendReceiveOptions)
        Try
            ' correct for nulls
            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False
            Dim order As BVC2004Services2.Order = Nothing
            Dim orderID As Integer

            ' get order from bvc2004
            orderID = BVC2004MissingServices.Packages_GetOrderID(Convert.ToInt32(shipment.StoreShipmentID))
            order = BVC2004ServiceAccess.Orders_GetExistingOrder(token, orderID)
            If order Is Nothing Then
                BVC2004MissingServices.EventLog_LogEvent(GetProductName, "Can not post process shipment because the order could not be retrieved.")
                Exit Sub
            End If

            ' process payment
            Dim user As BVC2004Services2.UserAccount = Nothing
            ' Payment is marked Charged only when the client reports it as not pending and the
            ' store does not already show Charged. The note and completion check follow only a
            ' successful change, and payment errors are ignored.
            If Not shipment.ShipmentIsVoid AndAlso options.UpdatePaymentStatus AndAlso Not shipment.IsPaymentIsPendingNull() AndAlso Not shipment.PaymentIsPending Then
                Try
                    If order.PaymentStatus <> BVC2004Services2.OrderPaymentStatus.Charged Then
                        BVC2004ServiceAccess.Orders_UpdatePaymentStatus(token, order.ID, BVC2004Services2.OrderPaymentStatus1.Charged)
                        AddOrderNote(token, order, String.Format("{0}: Order payment status changed to {1}.", GetProductName, BVC2004Services2.OrderPaymentStatus1.Charged))
                        BVC2004ServiceAccess.Orders_EvaluateOrderCompleteStatus(token, order.ID)
                    End If
                Catch ex As Exception
                    ' ignore errors with payment and move on
                End Try
            End If

            ' send email
            If Not shipment.ShipmentIsVoid AndAlso options.SendCustomerEmail Then
                Dim directoryForConfig As String
                ' This needs an active web request, because HttpContext.Current supplies the
                ' directory passed to EmailHelper. The email step has no handler of its own, so a
                ' failure here skips the address-book step and is logged by the outer handler.
                directoryForConfig = System.Web.HttpContext.Current.Request.MapPath(".")
                Dim helper As New EmailHelper(token)
                helper.SendEmail(New Object() {shipment.StoreShipmentID, False, directoryForConfig})
            End If

            ' add/update shipping address in customer's address book
            If Not shipment.ShipmentIsVoid AndAlso options.UpdateCustomerAddress Then
                Try
                    ' user is always Nothing at this point, so the account is loaded here.
                    If user Is Nothing Then user = BVC2004ServiceAccess.Users_GetUserByID(token, order.UserID)
                    Dim n As Integer
                    Dim package As BVC2004Services2.Package = Nothing
                    ' The package is looked up only to confirm that the shipment belongs to this
                    ' order; nothing is read from it afterwards.
                    For n = 0 To order.Packages.Length - 1
                        If order.Packages(n).ID = Convert.ToInt32(shipment.StoreShipmentID) Then
                            package = order.Packages(n)
                            Exit For
                        End If
                    Next
                    If Not package Is Nothing Then
                        Dim addr As BVC2004Services2.Address
                        For Each addr In user.Addresses
                            ' The address-book entry is found by the shipment's original ShipTo
                            ' values and then overwritten with its current values. Only an entry
                            ' matching what the store sent before the client's edits is changed,
                            ' and only the first match is updated and saved.
                            If OriginalAddressesAreEqual(addr, shipment) Then
                                ' correcting name data for database
                                Dim firstname As String = String.Empty
                                Dim mi As String
                                Dim lastname As String = String.Empty
                                mi = String.Empty
                                Dim parts() As String = New String() {}
                                If Not shipment.IsShipToAttentionNull Then parts = shipment.ShipToAttention.Split(CType(" ", Char))
                                If parts.Length > 0 Then firstname = parts(0)
                                If parts.Length > 1 Then lastname = parts(1)
                                If parts.Length > 2 Then mi = parts(1).Replace(".", String.Empty)
                                If parts.Length > 2 Then lastname = parts(2)
                                ' add data
                                addr.FirstName = firstname
                                addr.MiddleInitial = mi
                                addr.LastName = lastname
                                If shipment.IsShipToAddress1Null Then addr.StreetLine1 = String.Empty Else addr.StreetLine1 = shipment.ShipToAddress1
                                If shipment.IsShipToAddress2Null Then addr.StreetLine2 = String.Empty Else addr.StreetLine2 = shipment.ShipToAddress2
                                If shipment.IsShipToCityNull Then addr.City = String.Empty Else addr.City = shipment.ShipToCity
                                If shipment.IsShipToZipNull Then addr.PostalCode = String.Empty Else addr.PostalCode = shipment.ShipToZip
                                If shipment.IsShipToPhoneNull Then addr.PhoneNumber = String.Empty Else addr.PhoneNumber = shipment.ShipToPhone
                                If shipment.IsShipToFaxNull Then addr.FaxNumber = String.Empty Else addr.FaxNumber = shipment.ShipToFax
                                If Not shipment.IsShipToStateNull Then
                                    Dim stateCode As String
                                    stateCode = GetBVC2004StateCode(shipment.ShipToState)
                                    If stateCode <> String.Empty Then
                                        addr.StateCode = stateCode
                                        addr.StateName = GetBVC2004StateName(shipment.ShipToState)
                                    End If
                                End If
                                If Not shipment.IsShipToCountryNull Then
                                    Dim countryCode As String
                                    countryCode = GetBVC2004CountryCode(shipment.ShipToCountry)
                                    If countryCode <> String.Empty Then
                                        addr.CountryCode = countryCode
                                        addr.CountryName = GetBVC2004CountryName(shipment.ShipToCountry)
                                    End If
                                End If
                                BVC2004ServiceAccess.Users_UpdateUser(token, user)
                                AddOrderNote(token, order, String.Format("{0}: Updated address book for {1}.", GetProductName, user.UserName))
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ' ignore errors with user address and move on
                End Try
            End If
        Catch ex As Exception
            BVC2004MissingServices.EventLog_LogEvent(GetProductName, "An error occurred while post processing the shipment: " & ex.Message)
        End Try
    End Sub
#End Region
#End Region
End Class
#End Region
