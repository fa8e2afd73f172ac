' Reads and writes the store's OLE DB database for a shipping client: store settings, drop
' shippers, shipping methods, addresses, user checks and the two-way exchange of ShipperDataset
' shipments. SendReceiveShipments drives the exchange. It first writes resolved conflicts through
' UpdateShipment, then runs each staged shipment through VerifyShipmentForUpdate, UpdateShipment
' and PostProcessShipment, recording failures as conflict rows, and finally builds a fresh dataset
' of pending regular and backorder shipments via GetNewShipmentsRow, AddItems and
' AddShipFromAddresses. The connection string and the admin-table settings are cached in shared
' fields on first use, and the shared SkuAvailable flag turns SKU lookups off for the life of the
' application domain once one fails. Several public methods wrap failures in ApplicationException
' with the cause as inner exception.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Xml

Partial Public Class StoreDatalayer
    Inherits StoreDatalayerBase

    Private Const ADMINUSERNAME As String = "ShipperService.AdminUsername"

    ''' <summary>
    ''' Empty means not loaded yet; GetConnectionString fills it once from the configuration file,
    ''' and every later call reuses it without rereading the file.
    ''' </summary>
    Private Shared _connectionString As String = String.Empty
    ''' <summary>
    ''' These five fields are filled together by GetAdminSettings from the first admin row. Each
    ''' getter reloads all five when its own field is empty, so a setting that is blank in the
    ''' database is queried again on every call rather than cached.
    ''' </summary>
    Private Shared _emailMethod As String = String.Empty
    Private Shared _emailServer As String = String.Empty
    Private Shared _primaryEmail As String = String.Empty
    Private Shared _siteurl As String = String.Empty
    Private Shared _storename As String = String.Empty
    ''' <summary>
    ''' Starts True; AddItems sets it False the first time a SKU lookup throws. Being Shared, the
    ''' False value persists for every later request in the application domain, so item codes then
    ''' stay as the order's ProductCode.
    ''' </summary>
    Private Shared SkuAvailable As Boolean = True

    ''' <summary>
    ''' The result is whatever StoreFrontAccess.SetPassword reports; no checks are made here.
    ''' </summary>
    Public Shared Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return StoreFrontAccess.SetPassword(username, oldPassword, newPassword)
    End Function

    ''' <summary>
    ''' Returns the company names of Type 6 addresses joined to a Vendors row, minus any named No
    ''' Vendor. GetShipperAddress uses the same Type 6 filter to look a company up, so each name
    ''' returned is valid input there. Duplicate company names are kept, and database errors
    ''' propagate unwrapped.
    ''' </summary>
    Public Shared Function GetDropShippers() As String()
        Dim result() As String
        Dim drop_shippers As ArrayList
        Dim ds As DataSet

        Try

            drop_shippers = New ArrayList

            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "SELECT Addresses.Company FROM " & _
                    "Addresses INNER JOIN Vendors ON " & _
                    "Addresses.uid = Vendors.AddressID " & _
                "WHERE (Addresses.Type = 6)")

            If ds.Tables.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    ' The comparison ignores case under the invariant culture, so "no vendor" and
                    ' "NO VENDOR" are dropped too.
                    If String.Compare(row(0).ToString, "No Vendor", True, CultureInfo.InvariantCulture) <> 0 Then _
                        drop_shippers.Add(row(0))
                Next
            End If

            ' ToArray(GetType(String)) produces a String array; with no tables the list stays
            ' empty and an empty array is returned rather than Nothing.
            result = drop_shippers.ToArray(GetType(String))

        Finally

            If Not ds Is Nothing Then ds.Dispose()

        End Try

        Return result

    End Function

    Public Shared Function GetEmailMethod() As String
        Try

            ' The cache test and the load are not tied to one setting: a call for any value with
            ' an empty cache reloads all five. If the admin table has no row, GetAdminSettings
            ' leaves everything empty and this returns an empty string.
            If _emailMethod = String.Empty Then GetAdminSettings()

            Return _emailMethod

        Catch ex As Exception
            ' Any failure, including a missing connection string or an unreachable database, is
            ' reported through this message with the cause as inner exception.
            Throw New ApplicationException("Can not retrieve email method.", ex)
        End Try
    End Function

    Public Shared Function GetEmailServer() As String
        Try

            If _emailServer = String.Empty Then GetAdminSettings()

            Return _emailServer

        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve email server.", ex)
        End Try
    End Function

    Public Shared Function GetPrimaryEmail() As String
        Try

            If _primaryEmail = String.Empty Then GetAdminSettings()

            Return _primaryEmail
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve email contact.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Resolves an address key and then loads that Addresses row. An empty name means the store's
    ''' own address from admin.AddressID; otherwise the key is the Type 6 address whose Company
    ''' equals the name. Returns Nothing when either the key or the row is missing, which
    ''' AddShipFromAddresses treats as leaving the ship-from fields untouched.
    ''' </summary>
    Public Shared Function GetShipperAddress(ByVal name As String) As ShippingAddress
        Dim result As ShippingAddress
        Dim ds As DataSet

        Try
            Dim address_id As New OleDbParameter("@AddressID", OleDbType.Integer)

            ' VB string equality treats Nothing as equal to String.Empty, so a Nothing name also
            ' selects the store's own address. AddShipFromAddresses passes the item's vendor name,
            ' which GetNewItemsRow turns into an empty string when null, so items without a vendor
            ' ship from the store.
            If name = String.Empty Then
                address_id.Value = OleDbHelper.ExecuteScalar(GetConnectionString, _
                    CommandType.Text, _
                    "select AddressID from admin")
            Else
                Dim company_name As New OleDbParameter("@CompanyName", name)

                address_id.Value = OleDbHelper.ExecuteScalar(GetConnectionString, _
                    CommandType.Text, _
                    "select uid from Addresses where Company = ? and Type = 6", _
                    company_name)
            End If

            ' Returning inside the Try still runs the Finally block, where ds is still Nothing and
            ' nothing is disposed.
            If address_id.Value Is Nothing OrElse address_id.Value Is DBNull.Value Then Return Nothing


            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "select FirstName, MI, LastName, Company, " & _
                    "Address1, Address2, City, State, Zip, " & _
                    "Country, Phone, Fax, EMail " & _
                "from Addresses where uid = ?", _
                address_id)

            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return Nothing

            Dim row As DataRow

            row = ds.Tables(0).Rows(0)

            result = New ShippingAddress()
            ' Key keeps the raw scalar object as the database returned it; UpdateShipperAddress
            ' binds it back unchanged as the uid parameter.
            result.Key = address_id.Value
            ' DBNull.ToString yields an empty string, so null columns become empty strings rather
            ' than errors.
            result.FirstName = row("FirstName").ToString.Trim
            result.MiddleInitial = row("MI").ToString.Trim
            result.LastName = row("LastName").ToString.Trim
            result.CompanyName = row("Company").ToString.Trim
            result.Street1 = row("Address1").ToString.Trim
            result.Street2 = row("Address2").ToString.Trim
            result.City = row("City").ToString.Trim
            result.State = row("State").ToString.Trim
            result.PostalCode = row("Zip").ToString.Trim
            result.Country = row("Country").ToString.Trim
            result.PhoneNumber = row("Phone").ToString.Trim
            result.FaxNumber = row("Fax").ToString.Trim
            result.EmailAddress = row("EMail").ToString.Trim

        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve shipping address.", ex)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Writes the address into the Addresses row whose uid is the address key, the key that
    ''' GetShipperAddress hands out (the store's, a drop shipper's or a customer's address).
    ''' </summary>
    Public Shared Sub UpdateShipperAddress(ByVal address As ShippingAddress)
        ' Both checks run before the Try, so they surface as ArgumentNullException and are not
        ' wrapped in ApplicationException.
        If address Is Nothing Then Throw New ArgumentNullException("address")
        If address.Key Is Nothing OrElse address.Key Is DBNull.Value Then Throw New ArgumentNullException("address.Key")

        Try
            ' The question-mark markers are bound by position, which is why the parameters have
            ' empty names: their order must follow the SET list exactly, with the key last for the
            ' WHERE clause. A key that matches no row updates nothing and raises no error.
            OleDbHelper.ExecuteNonQuery(GetConnectionString, _
                CommandType.Text, _
                "update Addresses set FirstName = ?, MI = ?, LastName = ?, Company = ?, " & _
                    "Address1 = ?, Address2 = ?, City = ?, State = ?, Zip = ?, " & _
                    "Country = ?, Phone = ?, Fax = ?, EMail = ? " & _
                "where uid = ?", _
                New OleDbParameter("", address.FirstName), _
                New OleDbParameter("", address.MiddleInitial), _
                New OleDbParameter("", address.LastName), _
                New OleDbParameter("", address.CompanyName), _
                New OleDbParameter("", address.Street1), _
                New OleDbParameter("", address.Street2), _
                New OleDbParameter("", address.City), _
                New OleDbParameter("", address.State), _
                New OleDbParameter("", address.PostalCode), _
                New OleDbParameter("", address.Country), _
                New OleDbParameter("", address.PhoneNumber), _
                New OleDbParameter("", address.FaxNumber), _
                New OleDbParameter("", address.EmailAddress), _
                New OleDbParameter("", address.Key))
        Catch ex As Exception
            Throw New ApplicationException("Can not update shipping address.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the list in three passes: enabled methods of installed carriers, disabled ones, then
    ''' ad hoc methods typed onto order addresses whose carrier code is blank, NONE or not a known
    ''' carrier code. Only the third pass checks for duplicates, so an installed method wins over an
    ''' ad hoc one of the same name, while duplicates among installed methods are kept.
    ''' </summary>
    Public Shared Function GetShippingMethods() As ShippingMethod()
        Dim result() As ShippingMethod
        Dim ds As DataSet
        Dim collection As New ShippingMethodCollection
        Try
            Dim method As ShippingMethod
            Dim carrier As ShippingMethod
            Dim r As DataRow

            'enabled installed carriers
            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "SELECT Shipping.Code, Shipping.Method, ShippingCarriers.[Name] " & _
                    "FROM Shipping INNER JOIN " & _
                    "ShippingCarriers ON Shipping.CarrierID = ShippingCarriers.UID " & _
                "WHERE (Shipping.IsActive = 1) " & _
                "AND (Shipping.Method IS NOT NULL) " & _
                "AND (Shipping.Method <> '') " & _
                "AND (ShippingCarriers.[Name] IS NOT NULL) " & _
                "AND (ShippingCarriers.[Name] <> '')")
            If ds.Tables.Count > 0 Then
                For Each r In ds.Tables(0).Rows

                    carrier = New ShippingMethod
                    carrier.Active = True
                    ' Strips the registered-trademark sign from carrier names before they reach
                    ' the client.
                    carrier.Carrier = r("Name").ToString.Replace("®", "")
                    carrier.Key = r("Code").ToString
                    carrier.Method = r("Method").ToString
                    collection.Add(carrier)
                Next
            End If
            ' Setting ds to Nothing after each intermediate Dispose leaves the Finally block
            ' responsible only for the dataset still open when the method exits.
            ds.Dispose()
            ds = Nothing

            'disabled installed carriers
            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "SELECT Shipping.Code, Shipping.Method, ShippingCarriers.[Name] " & _
                    "FROM Shipping INNER JOIN " & _
                    "ShippingCarriers ON Shipping.CarrierID = ShippingCarriers.UID " & _
                "WHERE (Shipping.IsActive = 0) " & _
                "AND (Shipping.Method IS NOT NULL) " & _
                "AND (Shipping.Method <> '') " & _
                "AND (ShippingCarriers.[Name] IS NOT NULL) " & _
                "AND (ShippingCarriers.[Name] <> '')")
            If ds.Tables.Count > 0 Then
                For Each r In ds.Tables(0).Rows

                    carrier = New ShippingMethod
                    carrier.Active = False
                    carrier.Carrier = r("Name").ToString.Replace("®", "")
                    carrier.Key = r("Code").ToString
                    carrier.Method = r("Method").ToString
                    collection.Add(carrier)
                Next
            End If
            ds.Dispose()
            ds = Nothing

            'manually assigned carrier (code)
            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "SELECT DISTINCT ShipCarrierCode as Code, ShipMethod AS Method " & _
                    "FROM OrderAddresses " & _
                    "WHERE (ShipMethod IS NOT NULL AND ShipMethod <> '') " & _
                    "AND (ShipCarrierCode IS NULL OR ShipCarrierCode = '' " & _
                    "OR ShipCarrierCode = 'NONE' OR ShipCarrierCode NOT IN " & _
                        "(SELECT Code From ShippingCarriers))")
            If ds.Tables.Count > 0 Then
                For Each r In ds.Tables(0).Rows

                    method = New ShippingMethod
                    method.Active = True

                    ' Null, empty and NONE codes, in any case, all map to an empty Carrier; any
                    ' other unmatched code is passed through as the carrier text. Ad hoc methods
                    ' get an empty Key because they have no Shipping.Code.
                    If r.IsNull("Code") OrElse r("Code").ToString = String.Empty Then
                        method.Carrier = String.Empty
                    ElseIf String.Compare(r("Code").ToString, "NONE", True, CultureInfo.InvariantCulture) = 0 Then
                        method.Carrier = String.Empty
                    Else
                        method.Carrier = r("Code").ToString
                    End If

                    method.Key = String.Empty
                    method.Method = r("Method").ToString
                    If collection.IndexOfMethod(method.Method) = -1 Then
                        collection.Add(method)
                    End If
                Next
            End If

            ' Sorting happens after all three passes, so the returned order depends on
            ' ShippingMethodCollection's ordering, not on the order of the queries.
            collection.Sort()
            result = collection.ToArray()

        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try

        Return result
    End Function

    Public Shared Function GetUsernames() As String()
        Return StoreFrontAccess.GetUserNames
    End Function

    Public Shared Function GetSiteUrl() As String
        Try
            If _siteurl = String.Empty Then GetAdminSettings()
            Return _siteurl
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve store site url.", ex)
        End Try
    End Function

    Public Shared Function GetStoreName() As String
        Try
            If _storename = String.Empty Then GetAdminSettings()
            Return _storename
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve store name.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Grants admin access only when both values are non-empty, the account is not locked, the
    ''' password matches exactly and the role includes the ManageAdministrators task. VB string
    ''' equality treats Nothing as empty, so a Nothing username or password also returns False
    ''' before any lookup.
    ''' </summary>
    Public Shared Function IsAdminAuthentic(ByVal username As String, ByVal password As String) As Boolean
        If username = String.Empty OrElse password = String.Empty Then Return False

        Dim user As StoreFrontAccess.AdminUser

        user = StoreFrontAccess.GetAdminUser(username)

        If user.IsLocked Then Return False

        ' String.Equals is ordinal and case-sensitive, so "Secret" and "secret" do not match.
        If Not password.Equals(user.Password) Then Return False

        ' Tasks holds task numbers, so the enum value is converted to Int32 before the IndexOf
        ' search; -1 means the role lacks the task.
        If user.Role.Tasks.IndexOf(Convert.ToInt32(StoreFrontAccess.Tasks.ManageAdministrators)) = -1 Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Same checks as IsAdminAuthentic, but the role must include both the Customers and the Orders
    ''' tasks; a role holding Orders alone fails the first task test and returns False.
    ''' </summary>
    Public Shared Function IsUserAuthentic(ByVal username As String, ByVal password As String) As Boolean
        If username = String.Empty OrElse password = String.Empty Then Return False

        Dim user As StoreFrontAccess.AdminUser

        user = StoreFrontAccess.GetAdminUser(username)

        If user.IsLocked Then Return False

        If Not password.Equals(user.Password) Then Return False

        If user.Role.Tasks.IndexOf(Convert.ToInt32(StoreFrontAccess.Tasks.Customers)) = -1 Then Return False
        If user.Role.Tasks.IndexOf(Convert.ToInt32(StoreFrontAccess.Tasks.Orders)) = -1 Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Counts Customers rows whose EMail equals the username. Any exception, including a database
    ''' failure, returns False, so a caller cannot tell an unreachable database from an unknown
    ''' user.
    ''' </summary>
    Public Shared Function IsUserKnown(ByVal username As String) As Boolean
        Try
            If username = String.Empty Then Return False
            Dim username_param As New OleDbParameter("", username)
            Dim count As Integer

            count = CInt(OleDbHelper.ExecuteScalar(GetConnectionString, _
                CommandType.Text, _
                "select count(*) from Customers where EMail = ?", _
                username_param))
            If count > 0 Then Return True
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies the client's changes and returns the store's pending shipments in one round trip;
    ''' the returned dataset is built by GetNewShipments and is not the one passed in.
    ''' </summary>
    Public Shared Function SendReceiveShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        'The order of operations DOES matter here. Don't screw with it unless you know what
        'you're doing.
        ProcessConflictResolutions(shipments, options)
        ' ProcessUpdates marks each updated non-void address as no longer pending before
        ' GetNewShipments queries Pending = 1 and BOPending = 1, so shipments just reported back
        ' are not handed out again in the same reply. Conflict replay runs first and clears the
        ' conflict table before ProcessUpdates adds the new conflict rows.
        ProcessUpdates(shipments, options)
        Return GetNewShipments(shipments, options)
    End Function

    ''' <summary>
    ''' Writes staged shipments without replaying conflicts or fetching new shipments. GetChanges
    ''' returns the rows added, modified or deleted since the last AcceptChanges, which include the
    ''' update copies, conflict rows and deleted shipments from ProcessUpdates; DataSet.GetChanges
    ''' gives Nothing when there are none.
    ''' </summary>
    Public Shared Function ShipFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        If shipments Is Nothing Then Throw New ArgumentNullException("shipments")
        If options Is Nothing Then Throw New ArgumentNullException("options")

        ProcessUpdates(shipments, options)

        Return shipments.GetChanges
    End Function

    ''' <summary>
    ''' Reads one column of one product by name. A column name cannot be bound as a parameter, so it
    ''' is stripped of quotes, semicolons and closing brackets and wrapped in brackets; for example
    ''' "Weight" becomes "select [Weight] from Products where uid = ?". An empty or Nothing field
    ''' throws ArgumentNullException.
    ''' </summary>
    Public Shared Function GetProductValue(ByVal key As Object, ByVal field As String) As Object
        If key Is Nothing Then Throw New ArgumentNullException("key")
        If field = String.Empty Then Throw New ArgumentNullException("field")

        Dim identity As New OleDbParameter("@Key", key)
        Dim sql As String = String.Format("select [{0}] from Products where uid = ?", _
            field.Replace("'", "").Replace(";", "").Replace("]", ""))
        Return OleDbHelper.ExecuteScalar(GetConnectionString, CommandType.Text, sql, identity)
    End Function

#Region "  Private Shared  "
    ''' <summary>
    ''' Turns each order-item row into an ItemsRow of the shipment, together with its gift-wrap and
    ''' attribute rows, and accumulates the shipment's quantity, value, weight, price and gift-wrap
    ''' totals. Returns True only if at least one item still has a positive ship quantity after the
    ''' shipable check; GetNewShipments deletes the shipment otherwise.
    ''' </summary>
    Private Shared Function AddItems(ByVal shipments As ShipperDataset, _
        ByVal shipment As ShipperDataset.ShipmentsRow, _
        ByVal items As DataTable, _
        ByVal combineBackorderItems As Boolean) _
        As Boolean
        Dim itemsToShip As Boolean = False
        Dim ds As DataSet

        Try
            Dim item As ShipperDataset.ItemsRow
            Dim r As DataRow


            For Each r In items.Rows
                item = GetNewItemsRow(shipments, r)
                ' GetNewItemsRow starts ShipmentQuantity at Quantity minus
                ' BackorderShipmentQuantity. With 5 ordered and 2 backordered, a backorder
                ' shipment ships 2, a regular shipment that combines ships 5, and one that does
                ' not combine ships 3 and keeps 2 on backorder.
                item.ShipmentIsBackorder = shipment.ShipmentIsBackorder

                If shipment.ShipmentIsBackorder Then
                    item.ShipmentQuantity = item.BackorderShipmentQuantity
                    item.BackorderShipmentQuantity = 0
                ElseIf combineBackorderItems Then
                    item.ShipmentQuantity += item.BackorderShipmentQuantity
                    item.BackorderShipmentQuantity = 0
                End If

                ' The item is added before its gift wraps and attributes because its ItemID is
                ' only set on insertion, and those rows copy it.
                shipments.Items.AddItemsRow(item)

                ' The SKU comes from Inventory: by the item's first attribute detail when it has
                ' one, otherwise by the product's inventory row that has no attribute detail. A
                ' non-empty SKU replaces ProductCode in item.Code; no match leaves the code
                ' unchanged.
                If SkuAvailable Then
                    Try
                        Dim attributeDetailId As Object = OleDbHelper.ExecuteScalar(GetConnectionString, _
                            CommandType.Text, _
                            "select AttributeDetailID from OrderItemsAttributes where OrderItemID=?", _
                            New OleDbParameter("@ItemID", r("uid")))

                        If attributeDetailId Is Nothing OrElse attributeDetailId Is System.Convert.DBNull Then
                            attributeDetailId = OleDbHelper.ExecuteScalar(GetConnectionString, _
                                CommandType.Text, _
                                "select SKU from Inventory where ProductID = ? and (AttributeDetailID is null or AttributeDetailID = '')", _
                                New OleDbParameter("@ProductID", r("ProductID")))
                        Else
                            attributeDetailId = OleDbHelper.ExecuteScalar(GetConnectionString, _
                                CommandType.Text, _
                                "select SKU from Inventory where AttributeDetailID = ?", _
                                New OleDbParameter("@AttributeDetailID", attributeDetailId.ToString))
                        End If

                        If Not attributeDetailId Is Nothing AndAlso Not attributeDetailId Is System.Convert.DBNull AndAlso attributeDetailId.ToString <> String.Empty Then
                            item.Code = attributeDetailId.ToString
                        End If
                    Catch
                        ' Any failure here switches SKU lookups off for this and every later call
                        ' instead of failing the shipment.
                        SkuAvailable = False
                    End Try
                End If

                ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                    CommandType.Text, _
                    "select uid, OrderItemID, MessageTo, MessageFrom, Message " & _
                    "from OrderGiftWrap where OrderItemID=?", _
                    New OleDbParameter("@ItemID", r("uid")))

                If ds.Tables.Count > 0 Then

                    Dim gift_wrap As ShipperDataset.ItemGiftWrapsRow
                    Dim row As DataRow

                    For Each row In ds.Tables(0).Rows
                        ' Each gift-wrap row is tied to the item through the ItemID assigned when
                        ' the item was added.
                        gift_wrap = GetNewItemGiftWrapsRow(shipments, row)
                        gift_wrap.ItemID = item.ItemID
                        shipments.ItemGiftWraps.AddItemGiftWrapsRow(gift_wrap)
                    Next

                    ' The charge comes from the order item's own GiftWrapPrice and
                    ' GiftWrapQuantity, is added once per item and only when the item ships
                    ' something; price 1.50 with quantity 2 adds 3.00.
                    If item.ShipmentQuantity > 0 Then
                        shipment.ShipmentGiftwrapCharge += _
                            (Convert.ToDecimal(r("GiftWrapPrice")) _
                                * Convert.ToInt32(r("GiftWrapQuantity")))
                    End If
                End If


                ' Attribute adjustments are added to the item's per-unit Value and Weight here,
                ' before the totals below multiply them by the ship quantity.
                ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                    CommandType.Text, _
                    "select AttributeType, AttributeName, AttributeDetailName, " & _
                     "CustomAttribute, PriceType, Price, WeightType, Weight " & _
                    "from OrderItemsAttributes where OrderItemID=?", _
                    New OleDbParameter("@ItemID", r("uid")))

                If ds.Tables.Count > 0 Then

                    Dim attribute As ShipperDataset.ItemAttributesRow
                    Dim row As DataRow

                    For Each row In ds.Tables(0).Rows
                        attribute = GetNewItemAttributesRow(shipments, row)
                        attribute.ItemID = item.ItemID
                        shipments.ItemAttributes.AddItemAttributesRow(attribute)
                        item.Value += attribute.ItemValueAdjustment
                        item.Weight += attribute.ItemWeightAdjustment
                    Next
                End If

                ' Price is totalled before the shipable check, so a non-shipable item still counts
                ' toward ShipmentPrice, which feeds the tax derivation in GetNewShipments, while
                ' adding nothing to quantity, value or weight. Example: 3 units at 10.00 add 30.00
                ' to price even when IsShipable is 0.
                shipment.ShipmentPrice += (item.ShipmentQuantity * item.Price)

                ' The row is already in the table, so zeroing the property changes the stored item
                ' rather than dropping it.
                If r.IsNull("IsShipable") OrElse CInt(r("IsShipable")) = 0 Then
                    item.ShipmentQuantity = 0
                End If

                If item.ShipmentQuantity > 0 Then itemsToShip = True

                ' Example: 3 units of value 12.00 and weight 0.5 add 3, 36.00 and 1.5 to the
                ' shipment totals.
                shipment.ShipmentQuantity += item.ShipmentQuantity
                shipment.ShipmentValue += (item.ShipmentQuantity * item.Value)
                shipment.ShipmentWeight += (item.ShipmentQuantity * item.Weight)
            Next

        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
        Return itemsToShip
    End Function

    ''' <summary>
    ''' Fills each shipment's ship-from fields from the drop shipper named on its first matching
    ''' item. Lookups are cached per call in a HybridDictionary keyed by vendor name, including
    ''' Nothing results, so each vendor is queried once; a blank vendor name resolves through
    ''' GetShipperAddress to the store's own address.
    ''' </summary>
    Private Shared Sub AddShipFromAddresses(ByVal data As ShipperDataset)
        Dim addressList As New Specialized.HybridDictionary
        Dim address As ShippingAddress
        Dim shipment As ShipperDataset.ShipmentsRow
        Dim dropshippers As DataRow()
        Dim filter As String
        Dim dropshipperID As String

        For Each shipment In data.Shipments

            ' Single quotes in the store name are doubled so the DataTable filter string stays
            ' valid, e.g. Baker's Store becomes Baker''s Store.
            filter = String.Format("StoreName='{0}' AND StoreShipmentID='{1}'", _
                shipment.StoreName.Replace("'", "''"), shipment.StoreShipmentID)
            dropshippers = data.Items.Select(filter)
            address = Nothing

            If Not dropshippers Is Nothing AndAlso dropshippers.Length > 0 Then
                ' Only the first item's vendor is used, so a shipment whose items name different
                ' drop shippers takes the first one's address.
                dropshipperID = dropshippers(0)("DropShipper").ToString
                If addressList.Contains(dropshipperID) Then
                    address = DirectCast(addressList(dropshipperID), ShippingAddress)
                Else
                    address = GetShipperAddress(dropshipperID)
                    addressList.Add(dropshipperID, address)
                End If
            End If

            ' When no item matches or no address is found, the ship-from fields keep whatever
            ' values they already had.
            If Not address Is Nothing Then
                shipment.ShipFromCompany = address.CompanyName
                shipment.ShipFromAttention = address.GetFullName
                shipment.ShipFromAddress1 = address.Street1
                shipment.ShipFromAddress2 = address.Street2
                shipment.ShipFromCity = address.City
                shipment.ShipFromState = address.State
                shipment.ShipFromZip = address.PostalCode
                shipment.ShipFromCountry = address.Country
                shipment.ShipFromPhone = address.PhoneNumber
                shipment.ShipFromFax = address.FaxNumber
                shipment.ShipFromEmail = address.EmailAddress

            End If


        Next
    End Sub

    ''' <summary>
    ''' Sums HandlingTotal over every Type 4 address of the order, treating nulls as zero; two
    ''' addresses holding 2.00 and null give 2.00. The order number is placed in the SQL without
    ''' quotes, so it is compared as a number. Only OleDbException is rewrapped with the connection
    ''' string and configuration file path; other errors propagate as they are.
    ''' </summary>
    Private Shared Function GetAddressHandlingTotal(ByVal orderNumber As String) As Decimal
        Dim total As Decimal = Decimal.Zero
        Dim ds As DataSet

        Try

            Dim sql As String = String.Format("SELECT OrderAddresses.HandlingTotal " & _
                "FROM OrderAddresses INNER JOIN Orders " & _
                    "ON Orders.uid = OrderAddresses.OrderID " & _
                "WHERE Orders.OrderNumber = {0} " & _
                    "AND OrderAddresses.Type = 4", orderNumber)

            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                    CommandType.Text, _
                    sql)
            If ds.Tables.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    ' Writing 0 into the local row lets Convert.ToDecimal run without a DBNull
                    ' cast error.
                    If row.IsNull(0) Then row(0) = 0
                    total += Convert.ToDecimal(row(0))
                Next
            End If

            Return total

        Catch ex As OleDbException
            Throw New ApplicationException( _
                String.Format("The following database error occurred using connection string '{0}' which was retrieved from the file '{1}'.", _
                    GetConnectionString, _
                    AppDomain.CurrentDomain.SetupInformation.ConfigurationFile), _
                ex)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Loads all five cached settings from the first admin row in one query. With no row the fields
    ''' stay empty; only OleDbException is rewrapped here, and the public getters wrap whatever
    ''' escapes.
    ''' </summary>
    Private Shared Sub GetAdminSettings()
        Dim ds As DataSet

        Try
            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
            CommandType.Text, _
            "select PrimaryEmail, EMailServer, EmailMethod, " & _
                "StoreName, SiteURL " & _
                "from admin")
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                _primaryEmail = ds.Tables(0).Rows(0)("PrimaryEmail").ToString
                _emailServer = ds.Tables(0).Rows(0)("EMailServer").ToString
                ' DataRow column lookup by name falls back to a case-insensitive match, so
                ' "EMailMethod" reads the EmailMethod column selected above.
                _emailMethod = ds.Tables(0).Rows(0)("EMailMethod").ToString
                _siteurl = ds.Tables(0).Rows(0)("SiteURL").ToString
                _storename = ds.Tables(0).Rows(0)("StoreName").ToString
            End If
        Catch ex As OleDbException
            Throw New ApplicationException( _
                String.Format("The following database error occurred using connection string '{0}' which was retrieved from the file '{1}'.", _
                    GetConnectionString, _
                    AppDomain.CurrentDomain.SetupInformation.ConfigurationFile), _
                ex)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies a Type 3 billing row onto the shipment's BillTo fields. Nulls are replaced in the
    ''' billing dataset itself, so a billing row shared by several shipments of one order is
    ''' normalized on first use. The attention line is first and last name with no middle initial.
    ''' </summary>
    Private Shared Sub GetBillToAddress(ByVal shipment As ShipperDataset.ShipmentsRow, _
    ByVal row As DataRow)

        If shipment Is Nothing Then Throw New ArgumentNullException("shipment")
        If row Is Nothing Then Throw New ArgumentNullException("row")

        If row.IsNull("Address1") Then row("Address1") = String.Empty
        If row.IsNull("Address2") Then row("Address2") = String.Empty
        If row.IsNull("Company") Then row("Company") = String.Empty
        If row.IsNull("City") Then row("City") = String.Empty
        If row.IsNull("Country") Then row("Country") = String.Empty
        If row.IsNull("Email") Then row("Email") = String.Empty
        If row.IsNull("Fax") Then row("Fax") = String.Empty
        If row.IsNull("Phone") Then row("Phone") = String.Empty
        If row.IsNull("State") Then row("State") = String.Empty
        If row.IsNull("Zip") Then row("Zip") = String.Empty

        shipment.BillToCompany = row("Company").ToString.Trim
        shipment.BillToAttention = GetFullName(row("FirstName").ToString, _
            String.Empty, row("LastName").ToString)
        shipment.BillToAddress1 = row("Address1").ToString.Trim
        shipment.BillToAddress2 = row("Address2").ToString.Trim
        shipment.BillToCity = row("City").ToString.Trim
        shipment.BillToCountry = row("Country").ToString.Trim
        shipment.BillToEmail = row("Email").ToString.Trim
        shipment.BillToFax = row("Fax").ToString.Trim
        shipment.BillToPhone = row("Phone").ToString.Trim
        shipment.BillToState = row("State").ToString.Trim
        shipment.BillToZip = row("Zip").ToString.Trim
    End Sub

    ''' <summary>
    ''' Returns the cached string or, on first use, reads the application's configuration file as
    ''' XML. A web context is required only for that first load; once cached, the string is returned
    ''' even outside a request.
    ''' </summary>
    Private Shared Function GetConnectionString() As String
        ' Get the active database path and setup the connection string
        If _connectionString = String.Empty Then

            If HttpContext.Current Is Nothing Then _
                Throw New ApplicationException("Can retrieve current web context.")

            Try

                Dim node As XmlNode
                Dim doc As New XmlDocument
                ' With no resolver, loading does not fetch external DTDs or entities referenced by
                ' the file.
                doc.XmlResolver = Nothing

                doc.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)

                node = doc.SelectSingleNode("//StoreFrontConfiguration/add[@key='StoreFront.DataAccess.ConnectionString']")
                If Not node Is Nothing Then
                    ' [MapPath] is replaced by the configuration file's folder plus a separator:
                    ' with the file at C:\site\web.config, "Data Source=[MapPath]store.mdb"
                    ' becomes "Data Source=C:\site\store.mdb".
                    _connectionString = node.Attributes("value").Value.Replace("[MapPath]", _
                        (Path.GetDirectoryName(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile) & Path.DirectorySeparatorChar))
                Else
                    Throw New ApplicationException("Can not find StoreFront connection string.")
                End If

            Catch ex As Exception
                ' Every failure here, including the missing key, surfaces as this one message
                ' with the failure as the inner exception.
                Throw New ApplicationException("Can not parse web.config", ex)
            End Try


        End If

        Return _connectionString
    End Function

    ''' <summary>
    ''' Joins name parts with single spaces and adds a period after a middle initial: ("Ann", "Q",
    ''' "Lee") gives "Ann Q. Lee", ("", "", "Lee") gives "Lee", and ("Ann", "", "") gives "Ann "
    ''' with a trailing space. Every caller here passes an empty middle initial.
    ''' </summary>
    Private Shared Function GetFullName(ByVal firstname As String, ByVal mi As String, ByVal lastname As String) As String
        Dim name As String = String.Empty

        If firstname <> String.Empty Then name = (name & firstname & " ")
        If mi <> String.Empty Then name = (name & mi & ". ")

        name = name & lastname
        Return name
    End Function

    ''' <summary>
    ''' Builds a new ShipperDataset of shipments for the Type 4 order addresses of non-void,
    ''' numbered orders: first those pending as regular shipments, then those pending as backorders.
    ''' Each address with items becomes a shipment row with bill-to data, items, derived tax and
    ''' ship-from data; addresses whose items leave nothing to ship are dropped.
    ''' </summary>
    Private Shared Function GetNewShipments(ByRef source As ShipperDataset, _
        ByVal options As SendReceiveOptions) As ShipperDataset

        '# Validate params
        If source Is Nothing Then Throw New ArgumentNullException("source")
        If options Is Nothing Then Throw New ArgumentNullException("options")

        ' The backorder query differs from the regular one by taking AmountRemaining,
        ' BOPaymentsPending and BackOrderShippingTotal, and by filtering on BOPending.
        ' TotalAddresses counts the order's Type 4 addresses for the charge adjustment in
        ' GetNewShipmentsRow.
        Dim sqlNewShipments As String = _
            "select " & _
                "OrderAddresses.uid, " & _
                "Orders.uid AS OrderID, " & _
                "Orders.OrderNumber, " & _
                "Orders.DateOrdered, " & _
                "Orders.BOPaymentsPending AS PaymentIsPending, " & _
                "Orders.AmountRemaining AS OrderShipmentTotalCharge, " & _
                "OrderAddresses.AmountRemaining AS ShipmentTotalCharge, " & _
                "Orders.HandlingTotal AS ShipmentHandlingCharge, " & _
                "OrderAddresses.Company, " & _
                "OrderAddresses.FirstName, " & _
                "OrderAddresses.LastName, " & _
                "OrderAddresses.Address1, " & _
                "OrderAddresses.Address2, " & _
                "OrderAddresses.City, " & _
                "OrderAddresses.State, " & _
                "OrderAddresses.Zip, " & _
                "OrderAddresses.Country, " & _
                "OrderAddresses.Phone, " & _
                "OrderAddresses.Fax, " & _
                "OrderAddresses.EMail, " & _
                "OrderAddresses.ShipCarrierCode, " & _
                "OrderAddresses.ShipMethod, " & _
                "OrderAddresses.SpecialInstruction, " & _
                "OrderAddresses.BackOrderShippingTotal AS ShipmentShippingCharge, " & _
                "OrderAddresses.CODAmount, " & _
                "OrderAddresses.DiscountTotal as ShipmentPriceDiscount, " & _
                "Orders.GiftCertificateTotal as ShipmentTotalPaid, " & _
                "(SELECT COUNT(*) FROM OrderAddresses WHERE " & _
                   "OrderAddresses.OrderID = Orders.uid AND " & _
                   "OrderAddresses.Type = 4) AS TotalAddresses, " & _
                "OrderAddresses.HandlingTotal as AddressHandlingCharge " & _
            "FROM OrderAddresses INNER JOIN " & _
                 "Orders ON OrderAddresses.OrderID = Orders.uid " & _
            "WHERE(Orders.Void = 0) And " & _
                "(OrderAddresses.Type = 4) And " & _
                "(Orders.OrderNumber Is Not NULL) And " & _
                "(OrderAddresses.BOPending = 1)"


        ' BOQuantity appears only in this query; below, it decides whether backordered units are
        ' folded into the regular shipment.
        Dim sqlNewRegularShipments As String = _
            "select " & _
                "OrderAddresses.uid, " & _
                "Orders.uid AS OrderID, " & _
                "Orders.OrderNumber, " & _
                "Orders.DateOrdered, " & _
                "Orders.PaymentsPending AS PaymentIsPending, " & _
                "Orders.TotalBilled AS OrderShipmentTotalCharge, " & _
                "OrderAddresses.TotalBilled AS ShipmentTotalCharge, " & _
                "Orders.HandlingTotal AS ShipmentHandlingCharge, " & _
                "OrderAddresses.Company, " & _
                "OrderAddresses.FirstName, " & _
                "OrderAddresses.LastName, " & _
                "OrderAddresses.Address1, " & _
                "OrderAddresses.Address2, " & _
                "OrderAddresses.City, " & _
                "OrderAddresses.State, " & _
                "OrderAddresses.Zip, " & _
                "OrderAddresses.Country, " & _
                "OrderAddresses.Phone, " & _
                "OrderAddresses.Fax, " & _
                "OrderAddresses.EMail, " & _
                "OrderAddresses.ShipCarrierCode, " & _
                "OrderAddresses.ShipMethod, " & _
                "OrderAddresses.SpecialInstruction, " & _
                "OrderAddresses.ShippableShippingTotal AS ShipmentShippingCharge, " & _
                "OrderAddresses.CODAmount, " & _
                "OrderAddresses.BOQuantity, " & _
                "OrderAddresses.DiscountTotal as ShipmentPriceDiscount, " & _
                "Orders.GiftCertificateTotal as ShipmentTotalPaid, " & _
                "(SELECT COUNT(*) FROM OrderAddresses WHERE " & _
                   "OrderAddresses.OrderID = Orders.uid AND " & _
                   "OrderAddresses.Type = 4) AS TotalAddresses, " & _
                "OrderAddresses.HandlingTotal as AddressHandlingCharge " & _
            "FROM OrderAddresses INNER JOIN " & _
                 "Orders ON OrderAddresses.OrderID = Orders.uid " & _
            "WHERE(Orders.Void = 0) And " & _
                "(OrderAddresses.Type = 4) And " & _
                "(Orders.OrderNumber Is Not NULL) And " & _
                "(OrderAddresses.Pending = 1)"

        ' The inner join with Products supplies the dimensions that OrderItems lacks and drops
        ' order items whose product row no longer exists.
        Dim sqlNewItems As String = "SELECT " & _
            "OrderItems.AddressID, " & _
                "OrderItems.uid, " & _
                "OrderItems.ProductCode, " & _
                "OrderItems.ProductName, " & _
                "OrderItems.Quantity, " & _
                "OrderItems.BackOrderedQty, " & _
                "OrderItems.Weight, " & _
                "Products.Length, " & _
                "Products.Width, " & _
                "Products.Height, " & _
                "OrderItems.VendorName, " & _
                "OrderItems.Price AS ItemValue, " & _
                "OrderItems.ItemPrice, " & _
                "OrderItems.GiftWrapPrice, " & _
                "OrderItems.GiftWrapQuantity, " & _
                "OrderItems.Cost, " & _
                "OrderItems.IsShipable, " & _
                "OrderItems.ProductID " & _
            "FROM " & _
                "OrderItems INNER JOIN " & _
                "Products ON OrderItems.ProductID = Products.uid " & _
            "WHERE " & _
                "(OrderItems.AddressID = ?)"


        ' Loaded once for all orders, then matched to each shipment by order number.
        Dim sqlBillingAddresses As String
        sqlBillingAddresses = "select " & _
            "Orders.OrderNumber, " & _
            "OrderAddresses.Company, " & _
            "OrderAddresses.FirstName, " & _
            "OrderAddresses.LastName, " & _
            "OrderAddresses.Address1, " & _
            "OrderAddresses.Address2, " & _
            "OrderAddresses.City, " & _
            "OrderAddresses.State, " & _
            "OrderAddresses.Zip, " & _
            "OrderAddresses.Country, " & _
            "OrderAddresses.Phone, " & _
            "OrderAddresses.Fax, " & _
            "OrderAddresses.EMail " & _
            "FROM OrderAddresses " & _
                "INNER JOIN Orders ON OrderAddresses.OrderID = Orders.uid " & _
            "WHERE (Orders.Void = 0) " & _
                "AND (OrderAddresses.Type = 3) " & _
                "AND (Orders.OrderNumber Is Not NULL) " & _
                "And (OrderAddresses.Pending = 1 OR OrderAddresses.BOPending = 1)"

        Dim conn As OleDbConnection
        Dim ds As DataSet
        Dim dsItems As DataSet

        Try
            ' One parameter object is reused for every items query; only its Value changes per
            ' address.
            Dim p As New OleDbParameter("@ShipmentID", OleDbType.Integer)
            Dim changes As New ShipperDataset

            Utility.PrepareShipperDataset(source, changes, GetStoreName)

            ' This connection serves the queries made directly in this method; helpers such as
            ' AddItems and GetNewShipmentsRow open their own through GetConnectionString.
            conn = New OleDbConnection(GetConnectionString)
            conn.Open()

            '---------------------------------------------------------------------
            '# Get the billing addresses
            Dim billing_addresses As DataSet = OleDbHelper.ExecuteDataset(conn, _
                CommandType.Text, _
                sqlBillingAddresses)

            '# Get the regular shipments.
            ds = OleDbHelper.ExecuteDataset(conn, CommandType.Text, sqlNewRegularShipments)

            If ds.Tables.Count > 0 Then
                For Each r As DataRow In ds.Tables(0).Rows
                    p.Value = r("uid")

                    dsItems = OleDbHelper.ExecuteDataset(conn, _
                        CommandType.Text, _
                        sqlNewItems, _
                        p)

                    If dsItems.Tables.Count > 0 AndAlso dsItems.Tables(0).Rows.Count > 0 Then
                        ' index is this address's position among the order's rows in the result, 0
                        ' for the first. Only index 0 receives handling in GetNewShipmentsRow, so
                        ' an order with two pending addresses is charged handling once.
                        Dim index As Integer = Array.IndexOf( _
                            ds.Tables(0).Select(String.Format("OrderID = {0}", r("OrderID"))), r)
                        Dim shipment As ShipperDataset.ShipmentsRow = GetNewShipmentsRow(changes, r, False, index)
                        Dim row() As DataRow
                        Dim itemsAdded As Boolean

                        '# Override billing address from shipping address data. Addresses
                        '# may exist that have no shipping data but addition billing addrs.
                        If Not shipment.IsOrderNumberNull Then
                            ' OrderNumber is appended unquoted, so the filter compares it as a
                            ' number; the first matching billing row wins.
                            row = billing_addresses.Tables(0).Select("OrderNumber = " & shipment.OrderNumber)
                            If row.Length > 0 Then GetBillToAddress(shipment, row(0))
                        End If

                        ' The shipment is added before AddItems so the totals it accumulates land
                        ' on the row held by the table.
                        changes.Shipments.AddShipmentsRow(shipment)

                        ' With no address-level backorder quantity, each item's backordered units
                        ' ship now with the rest; otherwise they stay on backorder for the
                        ' backorder pass below.
                        If r.IsNull("BOQuantity") OrElse CInt(r("BOQuantity")) = 0 Then
                            itemsAdded = AddItems(changes, shipment, dsItems.Tables(0), True)
                        Else
                            itemsAdded = AddItems(changes, shipment, dsItems.Tables(0), False)
                        End If
                        If itemsAdded = False Then
                            ' A row still in the Added state is removed from the table outright by
                            ' Delete, so it leaves no deleted row in the returned dataset.
                            shipment.Delete()
                        Else
                            ' Tax is whatever remains of the billed total after goods, shipping,
                            ' handling and gift wrap, with the discount added back: 120.00 -
                            ' 100.00 + 5.00 - 10.00 - 2.00 - 3.00 = 10.00.
                            shipment.ShipmentTaxCharge = (shipment.ShipmentTotalCharge - shipment.ShipmentPrice + _
                                shipment.ShipmentPriceDiscount - shipment.ShipmentShippingCharge - shipment.ShipmentHandlingCharge - shipment.ShipmentGiftwrapCharge)
                        End If
                    End If
                Next
            End If

            ' Get the Backorders
            ds = OleDbHelper.ExecuteDataset(conn, CommandType.Text, sqlNewShipments)

            ' Make BO for each record, and add them to result
            If ds.Tables.Count > 0 Then
                For Each r As DataRow In ds.Tables(0).Rows
                    ' Get items that make up the shipment data
                    p.Value = r("uid")

                    dsItems = OleDbHelper.ExecuteDataset(conn, _
                        CommandType.Text, _
                        sqlNewItems, _
                        p)

                    If dsItems.Tables.Count > 0 AndAlso dsItems.Tables(0).Rows.Count > 0 Then
                        ' convert source data row to backorder shipment
                        Dim index As Integer = Array.IndexOf( _
                            ds.Tables(0).Select(String.Format("OrderID = {0}", r("OrderID"))), r)
                        Dim shipment As ShipperDataset.ShipmentsRow = GetNewShipmentsRow(changes, r, True, index)
                        Dim row() As DataRow

                        '# Override billing address from shipping address data. Addresses
                        '# may exist that have no shipping data but addition billing addrs.
                        If Not shipment.IsOrderNumberNull Then
                            row = billing_addresses.Tables(0).Select("OrderNumber = " & shipment.OrderNumber)
                            If row.Length > 0 Then GetBillToAddress(shipment, row(0))
                        End If

                        ' add the converted backorder to the changes table
                        changes.Shipments.AddShipmentsRow(shipment)

                        ' Add item detail to the shipment.
                        Dim itemsAdded As Boolean

                        ' With ShipmentIsBackorder set, AddItems ships only each item's
                        ' backordered count, so the combine flag has no effect here.
                        itemsAdded = AddItems(changes, shipment, dsItems.Tables(0), True)

                        If itemsAdded = False Then
                            shipment.Delete()
                        Else
                            shipment.ShipmentTaxCharge = (shipment.ShipmentTotalCharge - shipment.ShipmentPrice + _
                                shipment.ShipmentPriceDiscount - shipment.ShipmentShippingCharge - shipment.ShipmentHandlingCharge - shipment.ShipmentGiftwrapCharge)
                        End If
                    End If
                Next
            End If
            ' Ship-from addresses are resolved once, for all shipments, after both passes.
            AddShipFromAddresses(changes)
            Return changes
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve new shipments.", ex)
        Finally
            If Not conn Is Nothing Then conn.Dispose()
            If Not ds Is Nothing Then ds.Dispose()
            If Not dsItems Is Nothing Then dsItems.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Maps an attribute row to an ItemAttributesRow, first replacing nulls in the source row with
    ''' "(missing)" or zero. Type 0 shows the chosen detail name, any other type the custom text.
    ''' PriceType and WeightType 1 add the amount, 2 subtract it, and anything else adds nothing; a
    ''' Price of 2.50 with PriceType 2 gives -2.50.
    ''' </summary>
    Private Shared Function GetNewItemAttributesRow(ByVal data As ShipperDataset, ByVal row As DataRow) As ShipperDataset.ItemAttributesRow
        Dim attribute As ShipperDataset.ItemAttributesRow

        attribute = data.ItemAttributes.NewItemAttributesRow

        If row.IsNull("AttributeName") Then row("AttributeName") = "(missing)"
        If row.IsNull("AttributeDetailName") Then row("AttributeDetailName") = "(missing)"
        If row.IsNull("AttributeType") Then row("AttributeType") = 0
        If row.IsNull("CustomAttribute") Then row("CustomAttribute") = "(missing)"
        If row.IsNull("PriceType") Then row("PriceType") = 0
        If row.IsNull("Price") Then row("Price") = Decimal.Zero
        If row.IsNull("WeightType") Then row("WeightType") = 0
        If row.IsNull("Weight") Then row("Weight") = Decimal.Zero


        'attribute.ItemID is set after insertion into shipments.
        attribute.Name = row("AttributeName").ToString

        If Convert.ToInt32(row("AttributeType")) = 0 Then
            attribute.Value = row("AttributeDetailName").ToString
        Else
            attribute.Value = row("CustomAttribute").ToString
        End If

        Select Case Convert.ToInt32(row("PriceType"))

            Case 1

                attribute.ItemValueAdjustment = Convert.ToDecimal(row("Price"))

            Case 2

                attribute.ItemValueAdjustment = Convert.ToDecimal(row("Price")) * -1

            Case Else

                attribute.ItemValueAdjustment = Decimal.Zero

        End Select

        Select Case Convert.ToInt32(row("WeightType"))

            Case 1

                attribute.ItemWeightAdjustment = Convert.ToDouble(row("Weight"))

            Case 2

                attribute.ItemWeightAdjustment = Convert.ToDouble(row("Weight")) * -1

            Case Else

                attribute.ItemWeightAdjustment = 0

        End Select
        Return attribute

    End Function

    ''' <summary>
    ''' Copies the gift-wrap message, sender and recipient, turning nulls into empty strings;
    ''' AddItems sets ItemID afterwards.
    ''' </summary>
    Private Shared Function GetNewItemGiftWrapsRow(ByVal data As ShipperDataset, ByVal row As DataRow) As ShipperDataset.ItemGiftWrapsRow
        Dim gift_wrap As ShipperDataset.ItemGiftWrapsRow

        gift_wrap = data.ItemGiftWraps.NewItemGiftWrapsRow

        'gift_wrap.ItemID is set after insertion into shipments.
        If row.IsNull("Message") Then row("Message") = String.Empty
        If row.IsNull("MessageFrom") Then row("MessageFrom") = String.Empty
        If row.IsNull("MessageTo") Then row("MessageTo") = String.Empty

        gift_wrap.Message = row("Message").ToString
        gift_wrap.WrapFrom = row("MessageFrom").ToString
        gift_wrap.WrapTo = row("MessageTo").ToString

        Return gift_wrap
    End Function

    ''' <summary>
    ''' Validates and normalizes an order-item row, then fills a new ItemsRow without adding it to
    ''' the table. Missing keys throw; blank or null numeric fields become 0, and missing names or
    ''' codes become "(missing)". A FormatException during conversion is rethrown naming the item
    ''' uid and product code, while other conversion errors pass through unchanged.
    ''' </summary>
    Private Shared Function GetNewItemsRow(ByVal data As ShipperDataset, ByVal row As DataRow) As ShipperDataset.ItemsRow
        If data Is Nothing Then Throw New ArgumentNullException("data")
        If row Is Nothing Then Throw New ArgumentNullException("row")

        If row.IsNull("uid") Then _
            Throw New ApplicationException("One or more rows in OrderItems have null values in the primary key field 'uid'.")
        If row.IsNull("AddressID") Then _
            Throw New ApplicationException(String.Format("The AddressID field of OrderItem.uid = {0} is null.", row("uid")))


        'sometimes this can be set to an empty string with a space character.
        If row.IsNull("BackOrderedQty") OrElse row("BackOrderedQty").ToString.Trim = String.Empty Then _
             row("BackOrderedQty") = 0

        'sometimes the code is null even though and sku is clearly present
        If row.IsNull("ProductCode") Then row("ProductCode") = "(missing)"

        If row.IsNull("VendorName") Then row("VendorName") = String.Empty

        ' Testing Trim against an empty string catches whitespace-only values, which the Convert
        ' calls below would otherwise reject.
        If row.IsNull("Height") OrElse row("Height").ToString.Trim = String.Empty Then row("Height") = 0
        If row.IsNull("Length") OrElse row("Length").ToString.Trim = String.Empty Then row("Length") = 0
        If row.IsNull("ProductName") Then row("ProductName") = "(missing)"
        If row.IsNull("Quantity") OrElse row("Quantity").ToString.Trim = String.Empty Then row("Quantity") = 0
        If row.IsNull("ItemPrice") OrElse row("ItemPrice").ToString.Trim = String.Empty Then row("ItemPrice") = 0
        If row.IsNull("ItemValue") OrElse row("ItemValue").ToString.Trim = String.Empty Then row("ItemValue") = 0
        If row.IsNull("Weight") OrElse row("Weight").ToString.Trim = String.Empty Then row("Weight") = 0
        If row.IsNull("Width") OrElse row("Width").ToString.Trim = String.Empty Then row("Width") = 0
        If row.IsNull("Cost") OrElse row("Cost").ToString.Trim = String.Empty Then row("Cost") = 0

        Dim item As ShipperDataset.ItemsRow

        item = data.Items.NewItemsRow

        Try

            item.BackorderShipmentQuantity = Convert.ToInt32(row("BackOrderedQty"))
            item.Code = row("ProductCode").ToString
            item.DropShipper = row("VendorName").ToString
            'item.ItemID was set during insertion into the data table.
            item.Height = Convert.ToDouble(row("Height"))
            item.Length = Convert.ToDouble(row("Length"))
            item.Name = row("ProductName").ToString
            item.Price = Convert.ToDecimal(row("ItemPrice"))
            item.Quantity = Convert.ToInt32(row("Quantity"))
            ' Example: Quantity 5 with BackOrderedQty 2 gives ShipmentQuantity 3, which AddItems
            ' may then change.
            item.ShipmentQuantity = item.Quantity - item.BackorderShipmentQuantity
            ' The item's StoreShipmentID is its AddressID, the OrderAddresses uid that
            ' GetNewShipmentsRow uses as the shipment's StoreShipmentID; AddShipFromAddresses
            ' matches items to shipments on it.
            item.StoreShipmentID = Convert.ToString(row("AddressID"))
            item.Value = Convert.ToDecimal(row("ItemValue"))
            item.Weight = Convert.ToDouble(row("Weight"))
            item.Width = Convert.ToDouble(row("Width"))
            item.Cost = Convert.ToDecimal(row("Cost"))

        Catch ex As System.FormatException
            Throw New System.FormatException( _
                String.Format("The database contains invalid data for order item {0}, {1}.", row("uid"), row("ProductCode")), _
                ex)
        End Try

        Return item
    End Function

    ''' <summary>
    ''' Converts an order-address row into a ShipmentsRow without adding it, normalizing nulls in
    ''' the source row first. It zeroes the per-shipment totals for AddItems to accumulate, assigns
    ''' handling to the first address of each order, folds COD into shipping, adjusts the total
    ''' charge and marks the total as paid when payment is not pending.
    ''' </summary>
    Private Shared Function GetNewShipmentsRow(ByVal data As ShipperDataset, _
        ByVal row As DataRow, ByVal shipmentIsBackorder As Boolean, ByVal shipmentIndex As Integer) As ShipperDataset.ShipmentsRow

        If row.IsNull("uid") Then _
            Throw New ApplicationException("One or more rows in the OrderAddresses table have null values in the primary key field 'uid'.")

        ' The placeholder date string converts back to DateTime.MinValue when OrderDate is set
        ' below.
        If row.IsNull("DateOrdered") Then row("DateOrdered") = DateTime.MinValue.ToShortDateString
        If row.IsNull("OrderNumber") Then row("OrderNumber") = -1
        ' A missing flag counts as pending, which keeps ShipmentTotalPaid from being set to the
        ' full charge at the end.
        If row.IsNull("PaymentIsPending") Then row("PaymentIsPending") = True

        If row.IsNull("SpecialInstruction") Then row("SpecialInstruction") = String.Empty
        If row.IsNull("ShipCarrierCode") Then row("ShipCarrierCode") = String.Empty
        If row.IsNull("ShipMethod") Then row("ShipMethod") = String.Empty

        If row.IsNull("Address1") Then row("Address1") = String.Empty
        If row.IsNull("Address2") Then row("Address2") = String.Empty
        If row.IsNull("Company") Then row("Company") = String.Empty
        If row.IsNull("City") Then row("City") = String.Empty
        If row.IsNull("Country") Then row("Country") = String.Empty
        If row.IsNull("Email") Then row("Email") = String.Empty
        If row.IsNull("Fax") Then row("Fax") = String.Empty
        If row.IsNull("Phone") Then row("Phone") = String.Empty
        If row.IsNull("State") Then row("State") = String.Empty
        If row.IsNull("Zip") Then row("Zip") = String.Empty

        If row.IsNull("ShipmentPriceDiscount") Then row("ShipmentPriceDiscount") = 0
        If row.IsNull("ShipmentHandlingCharge") Then row("ShipmentHandlingCharge") = 0
        If row.IsNull("AddressHandlingCharge") Then row("AddressHandlingCharge") = 0
        If row.IsNull("OrderShipmentTotalCharge") Then row("OrderShipmentTotalCharge") = 0
        If row.IsNull("ShipmentShippingCharge") Then row("ShipmentShippingCharge") = 0

        If row.IsNull("ShipmentTotalCharge") Then row("ShipmentTotalCharge") = 0
        If row.IsNull("ShipmentTotalPaid") Then row("ShipmentTotalPaid") = 0
        If row.IsNull("CODAmount") Then row("CODAmount") = 0


        Dim shipment As ShipperDataset.ShipmentsRow
        shipment = data.Shipments.NewShipmentsRow
        shipment.StoreShipmentID = Convert.ToString(row("uid"))
        shipment.ShipmentIsBackorder = shipmentIsBackorder


        Dim existing As ShipperDataset.ShipmentsRow
        ' Looks for a shipment for the same address and store with the opposite backorder flag
        ' already in the dataset. Because the regular pass runs first, a backorder shipment whose
        ' address also produced a regular one gets its COD, handling, discount and paid amounts
        ' zeroed, so those amounts are carried once, on the regular shipment.
        existing = data.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(shipment.StoreShipmentID, shipment.StoreName, Not shipment.ShipmentIsBackorder)

        ' Why am I bothering with this if logic?  Does a nonzero COD value really need to
        ' appear on the proper backorder row?
        If Not existing Is Nothing Then
            row("CODAmount") = 0
            row("ShipmentHandlingCharge") = 0
            row("ShipmentPriceDiscount") = 0
            row("ShipmentTotalPaid") = 0
        End If

        Try
            ' Only a FormatException falls back to today's local date; other conversion errors
            ' leave the method.
            shipment.OrderDate = _
                Convert.ToDateTime(row("DateOrdered")).ToUniversalTime
        Catch ex As FormatException

            'I've had a customer send me a screen shot of the orders table with datasorted in the admin client. So
            'it would appear that they data has been corrupted in some way (rather than administratively changed).
            shipment.OrderDate = DateTime.Today

        End Try

        shipment.OrderID = Convert.ToString(row("OrderID"))
        shipment.OrderNumber = Convert.ToString(row("OrderNumber"))
        shipment.PaymentIsPending = Convert.ToBoolean(row("PaymentIsPending"))

        shipment.ShipmentInstructions = row("SpecialInstruction").ToString
        shipment.ShipmentIsPending = True

        'Convert code stored in database as to value used by DropShipper
        Dim carrierCode As String = row("ShipCarrierCode").ToString

        ' NONE in any case means no carrier, as in GetShippingMethods and VerifyShipmentForUpdate.
        If String.Compare("NONE", carrierCode, True, CultureInfo.InvariantCulture) = 0 Then
            shipment.ShipmentCarrier = String.Empty
        Else
            shipment.ShipmentCarrier = carrierCode
        End If

        shipment.ShipmentMethod = RemoveTags(row("ShipMethod").ToString)

        ' These start at zero because AddItems adds every item into them.
        shipment.ShipmentQuantity = 0
        shipment.ShipmentValue = Decimal.Zero
        shipment.ShipmentWeight = 0
        shipment.ShipmentGiftwrapCharge = Decimal.Zero

        ' Only the first address of an order, shipmentIndex 0, is assigned handling here. When its
        ' own handling is zero it takes the order's handling less the sum of all address-level
        ' handling, so an order handling of 10.00 with another address holding 3.00 gives 7.00;
        ' otherwise it uses its own address handling.
        If shipmentIndex = 0 Then
            If Convert.ToDecimal(row("AddressHandlingCharge")) = Decimal.Zero Then
                shipment.ShipmentHandlingCharge = Convert.ToDecimal(row("ShipmentHandlingCharge"))

                If shipment.ShipmentHandlingCharge > 0 Then
                    shipment.ShipmentHandlingCharge -= GetAddressHandlingTotal(shipment.OrderNumber)
                End If
            Else
                shipment.ShipmentHandlingCharge = Convert.ToDecimal(row("AddressHandlingCharge"))
            End If
        End If


        shipment.ShipmentShippingCharge = Convert.ToDecimal(row("ShipmentShippingCharge"))
        ' COD is carried inside the shipping charge: 8.00 shipping plus 5.00 COD gives 13.00.
        shipment.ShipmentShippingCharge += Convert.ToDecimal(row("CODAmount"))
        shipment.ShipmentTotalCharge = Convert.ToDecimal(row("ShipmentTotalCharge"))

        'if more than one shipment per order, we need to divide the order shipment total charge among the shipments.
        If Convert.ToInt32(row("TotalAddresses")) = 1 Then

            Dim max As Decimal = Convert.ToDecimal(row("OrderShipmentTotalCharge"))
            max -= shipment.ShipmentHandlingCharge
            max *= 2

            If shipment.ShipmentTotalCharge >= max Then
                shipment.ShipmentTotalCharge /= 2
            End If
        End If

        shipment.ShipmentPriceDiscount = Convert.ToDecimal(row("ShipmentPriceDiscount"))
        shipment.ShipmentTotalPaid = Convert.ToDecimal(row("ShipmentTotalPaid"))

        shipment.ShipToCompany = row("Company").ToString.Trim
        shipment.ShipToAttention = GetFullName(row("FirstName").ToString, String.Empty, row("LastName").ToString)
        shipment.ShipToAddress1 = row("Address1").ToString.Trim
        shipment.ShipToAddress2 = row("Address2").ToString.Trim
        shipment.ShipToCity = row("City").ToString.Trim
        shipment.ShipToCountry = row("Country").ToString.Trim
        shipment.ShipToEmail = row("Email").ToString.Trim
        shipment.ShipToFax = row("Fax").ToString.Trim
        shipment.ShipToPhone = row("Phone").ToString.Trim
        shipment.ShipToState = row("State").ToString.Trim
        shipment.ShipToZip = row("Zip").ToString.Trim

        ' In case shipping service is provided at a flat rate for each shipping address.
        ' This will ensure that the handling charge is recorded in the correct spot
        ' prior to sent to Warehouse
        If Convert.ToDecimal(row("AddressHandlingCharge")) = Decimal.Zero Then _
            shipment.ShipmentTotalCharge += shipment.ShipmentHandlingCharge

        ' This runs after any handling has been added to the total, so a paid shipment of 40.00
        ' with 7.00 handling added reports 47.00 paid.
        If shipment.PaymentIsPending = False Then _
            shipment.ShipmentTotalPaid = shipment.ShipmentTotalCharge

        ' Every new shipment asks for ship notification and insurance and starts with empty
        ' UserData.
        shipment.ShipNotificationIsRequested = True
        shipment.ShipmentIsInsured = True


        shipment.UserData = String.Empty

        Return shipment
    End Function

    ''' <summary>
    ''' Writes conflicts the client has settled, type None at stage 4, straight to the store through
    ''' UpdateShipment, without VerifyShipmentForUpdate. Each conflict is copied by column position
    ''' into a scratch dataset's Shipments table, which relies on both tables sharing one column
    ''' layout. A failure on one conflict is dropped and the next is tried, and afterwards every
    ''' conflict row is cleared, processed or not. A Nothing dataset does nothing.
    ''' </summary>
    Private Shared Sub ProcessConflictResolutions(ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        If changes Is Nothing Then Exit Sub
        Dim reconcile As New ShipperDataset
        Try
            Dim conflict As ShipperDataset.ShipmentConflictsRow
            Dim shipment As ShipperDataset.ShipmentsRow
            Dim r As DataRow()
            Dim ex As Exception
            Dim i As Integer

            r = changes.ShipmentConflicts.Select( _
                String.Format("ConflictType = {0} AND StageID = 4", _
                    Convert.ToInt32(ShipperDataset.SS_ConflictType.None)))

            For i = 0 To r.Length - 1
                conflict = DirectCast(r(i), ShipperDataset.ShipmentConflictsRow)

                ' StoreShipmentID is held as a string; negative ids are skipped without a store
                ' update.
                If Convert.ToInt32(conflict.StoreShipmentID) > (-1) Then
                    Try
                        shipment = DirectCast(reconcile.Shipments.Rows.Add(conflict.ItemArray), ShipperDataset.ShipmentsRow)
                        UpdateShipment(shipment)

                    Catch ex

                    End Try

                End If

            Next

            changes.ShipmentConflicts.Clear()

        Finally
            ' Disposing the scratch dataset discards the copied rows; only the store writes
            ' remain.
            If Not reconcile Is Nothing Then reconcile.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' For each shipment at stage 4, checks it against the store, writes it, copies it into
    ''' ShipmentUpdates, runs post-processing and deletes it from Shipments. A failure turns the
    ''' shipment into a ShipmentConflicts row whose ConflictType and ConflictText depend on the
    ''' exception type, and that shipment row stays in Shipments.
    ''' </summary>
    Private Shared Sub ProcessUpdates(ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions)
        If changes Is Nothing Then Throw New ArgumentNullException("changes")
        If options Is Nothing Then Throw New ArgumentNullException("options")

        Dim conflict As ShipperDataset.ShipmentConflictsRow
        Dim shipment As ShipperDataset.ShipmentsRow

        ' Select returns an array snapshot, so deleting rows inside the loop does not disturb the
        ' iteration.
        For Each shipment In changes.Shipments.Select("StageID=4")

            Try
                VerifyShipmentForUpdate(shipment)
                UpdateShipment(shipment)

                ' Rows.Add with an ItemArray assigns by column position, so ShipmentUpdates must
                ' share the Shipments column layout.
                changes.ShipmentUpdates.Rows.Add(shipment.ItemArray)

                ' PostProcessShipment reads both current and original values of the row, so it
                ' must run before Delete, after which current values can no longer be read.
                PostProcessShipment(shipment, options)

                'too lame to init a dataset, so we just delete
                'a row in the source dataset to work around fkns requirement enforcement.
                shipment.Delete()

            Catch ex As StoreDatalayerBase.MalformedShipmentException

                ' ConflictType is set on the shipment before its values are copied, so the
                ' conflict row inherits it.
                ex.Shipment.ConflictType = ShipperDataset.SS_ConflictType.DataIntegrityError
                conflict = DirectCast(changes.ShipmentConflicts.Rows.Add(ex.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                conflict.ConflictText = ex.ConflictText

            Catch ex As StoreDatalayerBase.OrderCancelledException

                ex.Shipment.ConflictType = ShipperDataset.SS_ConflictType.OrderCancelled
                ' The shipment row is marked not void while the conflict row reports the order as
                ' void, with carrier, method and tracking cleared, no ship date and nothing
                ' pending.
                ex.Shipment.OrderIsVoid = False

                conflict = DirectCast(changes.ShipmentConflicts.Rows.Add(ex.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)
                conflict.OrderIsVoid = True
                conflict.ShipmentCarrier = String.Empty
                conflict.ShipmentMethod = String.Empty
                conflict.ShipmentTrackingNumber = String.Empty
                conflict.SetShipmentShipDateNull()
                conflict.ShipmentIsPending = False
                conflict.ConflictText = "The order for this shipment was cancelled."

            Catch ex As StoreDatalayerBase.ShipmentStatusMismatchException

                ex.Shipment.ConflictType = ShipperDataset.SS_ConflictType.FieldValueMisMatch

                conflict = DirectCast(changes.ShipmentConflicts.Rows.Add(ex.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)

                conflict.OrderIsVoid = False
                ' The conflict row carries the store's current carrier, method, tracking number,
                ' ship date and pending flag from the exception, so the client can compare them
                ' with its own values.
                conflict.ShipmentCarrier = ex.ShipmentCarrier
                conflict.ShipmentMethod = ex.ShipmentMethod
                conflict.ShipmentTrackingNumber = ex.ShipmentTrackingNumber
                conflict.ShipmentShipDate = ex.ShipmentShipDate
                conflict.ShipmentIsPending = ex.ShipmentIsPending
                conflict.ConflictText = "The shipment status in the store has changed since you last updated."

            Catch ex As StoreDatalayerBase.UnknownShipmentIDException

                ex.Shipment.ConflictType = ShipperDataset.SS_ConflictType.UnknownID

                conflict = DirectCast(changes.ShipmentConflicts.Rows.Add(ex.Shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)

                ' The text names the recipient, city, state, tracking number and store id so the
                ' user can identify which shipment failed.
                conflict.ConflictText = String.Format( _
                    "The shipment to {0} in {1}, {2} with tracking number {3} was not found. The shipment id [{4}] does not match any shipment in the store.", _
                    ex.Shipment.ShipToAttention, ex.Shipment.ShipToCity, ex.Shipment.ShipToState, ex.Shipment.ShipmentTrackingNumber, ex.Shipment.StoreShipmentID)

            Catch ex As Exception
                ' Anything else lands here as a GeneralError, including the ApplicationException
                ' that VerifyShipmentForUpdate raises for an unknown shipment and the wrapped
                ' errors from UpdateShipment.
                shipment.ConflictType = ShipperDataset.SS_ConflictType.GeneralError

                conflict = DirectCast(changes.ShipmentConflicts.Rows.Add(shipment.ItemArray), ShipperDataset.ShipmentConflictsRow)

                If ex.InnerException Is Nothing Then
                    conflict.ConflictText = ex.Message
                Else
                    ' With an inner exception the text reads like "Can not update package 12.
                    ' [inner message]".
                    conflict.ConflictText = String.Format("{0} [{1}]", ex.Message, ex.InnerException.Message)
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Checks a staged shipment against the store before it is written: returning normally lets the
    ''' update proceed, and a typed exception tells ProcessUpdates which conflict to record. Null
    ''' void and tracking values are defaulted on the row itself, so UpdateShipment later sees them
    ''' set.
    ''' </summary>
    Private Shared Sub VerifyShipmentForUpdate(ByVal shipment As ShipperDataset.ShipmentsRow)
        Dim ds As DataSet

        Try

            If shipment.IsShipmentIsVoidNull Then shipment.ShipmentIsVoid = False
            If shipment.IsShipmentTrackingNumberNull Then shipment.ShipmentTrackingNumber = String.Empty

            Dim backOrderFlag As OleDbParameter
            Dim carrier As String = String.Empty
            Dim method As String = String.Empty
            Dim shipDate As DateTime = DateTime.MinValue
            Dim status As Boolean = True
            Dim trackingNumber As String = String.Empty

            Dim param As New OleDbParameter("@ShipmentID", OleDbType.Integer)
            param.Value = shipment.StoreShipmentID

            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "select OrderAddresses.Pending, " & _
                    "OrderAddresses.BOPending, " & _
                    "Orders.Void " & _
                    "from OrderAddresses " & _
                    "inner join Orders on Orders.uid=OrderAddresses.OrderID " & _
                    "where OrderAddresses.uid=?", _
                param)

            'check if shipment is known in store.
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                ' An unknown shipment id raises ApplicationException rather than
                ' UnknownShipmentIDException, so ProcessUpdates records it as a GeneralError
                ' conflict.
                Throw New ApplicationException(String.Format("Invalid order status for shipment {0}.", shipment.StoreShipmentID))
            End If

            'check if order was cancelled.
            If Convert.ToBoolean(ds.Tables(0).Rows(0)("Void")) Then

                ' A void shipment for a cancelled order passes straight through; a non-void one
                ' becomes an OrderCancelled conflict.
                If shipment.ShipmentIsVoid Then
                    Return
                Else
                    Throw New OrderCancelledException(shipment)
                End If
            End If

            '# determine the status of the target order address
            If shipment.ShipmentIsBackorder Then
                ' The regular and backorder halves of an address have separate pending flags;
                ' status reads the one matching this shipment.
                status = Convert.ToBoolean(ds.Tables(0).Rows(0)("BOPending"))
            Else
                status = Convert.ToBoolean(ds.Tables(0).Rows(0)("Pending"))
            End If

            '# get some current shipment status information
            backOrderFlag = New OleDbParameter("@BackOrderFlag", OleDbType.Boolean)
            backOrderFlag.Value = shipment.ShipmentIsBackorder

            ds = OleDbHelper.ExecuteDataset(GetConnectionString, _
                CommandType.Text, _
                "SELECT TrackingNumber, SentDate " & _
                    "FROM OrderTracking WHERE (ShipToAddressID=?) " & _
                    "AND (BackOrderFlag=?)", _
                param, _
                backOrderFlag)
            ' UpdateShipment only updates OrderTracking and never inserts into it, so a blank row
            ' for this address and backorder flag is created here when none exists, giving that
            ' update a row to change.
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                Dim vendor As OleDbParameter = New OleDbParameter("@VendorName", OleDbType.VarWChar)
                Dim tracking As OleDbParameter = New OleDbParameter("@TrackingNumber", OleDbType.VarWChar)
                Dim message As OleDbParameter = New OleDbParameter("@TrackingMessage", OleDbType.VarWChar)
                Dim sentDate As OleDbParameter = New OleDbParameter("@SentDate", OleDbType.VarWChar)
                vendor.Value = String.Empty
                tracking.Value = String.Empty
                message.Value = String.Empty
                sentDate.Value = String.Empty

                ' Existing tracking suggests vendor, backorder flag, and address ID exist in store.
                ' If vendor does not find itself in OrderTracking, then forget it.
                OleDbHelper.ExecuteNonQuery(GetConnectionString(), _
                    System.Data.CommandType.Text, _
                    "INSERT INTO OrderTracking(ShipToAddressID, " & _
                    "BackOrderFlag, VendorName, TrackingNumber, " & _
                    "TrackingMessage, SentDate) VALUES " & _
                    "(?, ?, ?, ?, ?, ?)", _
                    param, _
                    backOrderFlag, _
                    vendor, _
                    tracking, _
                    message, _
                    sentDate)
                trackingNumber = String.Empty
                shipDate = DateTime.MinValue
            Else
                trackingNumber = ds.Tables(0).Rows(0)("TrackingNumber").ToString

                ' The store's ship date counts only when it has a tracking number and a non-blank
                ' SentDate; otherwise MinValue stands for no date and disables the date check
                ' below. A SentDate that cannot be parsed throws and becomes a GeneralError.
                If trackingNumber = String.Empty Then
                    shipDate = DateTime.MinValue
                ElseIf ds.Tables(0).Rows(0).IsNull("SentDate") Then
                    shipDate = DateTime.MinValue
                ElseIf ds.Tables(0).Rows(0)("SentDate").ToString.Trim = String.Empty Then
                    shipDate = DateTime.MinValue
                Else
                    shipDate = Convert.ToDateTime(ds.Tables(0).Rows(0)("SentDate"))
                End If
            End If

            ds = OleDbHelper.ExecuteDataset(GetConnectionString, CommandType.Text, "select ShipCarrierCode, ShipMethod from OrderAddresses where uid = ?", param)
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                carrier = ds.Tables(0).Rows(0)("ShipCarrierCode").ToString
                method = ds.Tables(0).Rows(0)("ShipMethod").ToString
                ' NONE is normalized to empty so it never counts as a carrier mismatch.
                If String.Compare(carrier, "NONE", True, CultureInfo.InvariantCulture) = 0 Then
                    carrier = String.Empty
                End If
            End If

            '# check for a valid change in status of the order address
            If status = False Then
                ' Mismatch checks run only when the store no longer shows the address as pending,
                ' as UpdateShipment leaves it after a non-void update; a pending address accepts
                ' any incoming values. A void shipment must carry the store's tracking number. A
                ' non-void one must agree on carrier when both sides have one, on tracking when
                ' the store has one, and on calendar date when the store has a date; carrier and
                ' tracking compare case-insensitively, so "abc123" matches "ABC123".
                If shipment.ShipmentIsVoid Then
                    If String.Compare(shipment.ShipmentTrackingNumber, trackingNumber, True, CultureInfo.InvariantCulture) <> 0 Then
                        Throw New ShipmentStatusMismatchException(shipment, carrier, status, method, shipDate, trackingNumber)
                    End If
                Else
                    If shipment.ShipmentCarrier <> String.Empty AndAlso carrier <> String.Empty AndAlso String.Compare(shipment.ShipmentCarrier, carrier, True, CultureInfo.InvariantCulture) <> 0 Then
                        Throw New ShipmentStatusMismatchException(shipment, carrier, status, method, shipDate, trackingNumber)
                    ElseIf trackingNumber <> String.Empty AndAlso String.Compare(shipment.ShipmentTrackingNumber, trackingNumber, True, CultureInfo.InvariantCulture) <> 0 Then
                        Throw New ShipmentStatusMismatchException(shipment, carrier, status, method, shipDate, trackingNumber)
                    ElseIf shipDate <> DateTime.MinValue AndAlso shipment.ShipmentShipDate.Date <> shipDate.Date Then
                        Throw New ShipmentStatusMismatchException(shipment, carrier, status, method, shipDate, trackingNumber)
                    End If
                End If
            End If

        Finally
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one shipment back to the store: the pending flag for its regular or backorder half,
    ''' the tracking number and sent date, and for non-void shipments the carrier code, method and
    ''' ship-to address. All writes share one connection and, when the provider allows it, one
    ''' serializable transaction, so they are committed together; any failure rolls back and is
    ''' rethrown naming the shipment id.
    ''' </summary>
    Private Shared Sub UpdateShipment(ByVal shipment As ShipperDataset.ShipmentsRow)
        Dim backorderflag As OleDbParameter
        Dim carrier As OleDbParameter
        Dim carrierCode As String
        Dim carrierPattern As String
        Dim conn As OleDbConnection
        Dim firstName As String
        Dim lastName As String
        Dim method As OleDbParameter
        Dim methodPattern As String
        Dim middleInitial As String
        Dim names As String() = New String() {}
        Dim pending As OleDbParameter
        Dim shipDate As OleDbParameter
        Dim storeShipmentID As OleDbParameter
        Dim tracking As OleDbParameter
        Dim trans As OleDbTransaction

        Try
            If shipment.IsShipmentIsVoidNull Then Throw New ArgumentNullException("ShipmentIsVoid")

            conn = New System.Data.OleDb.OleDbConnection(GetConnectionString)
            conn.Open()

            Try
                ' If the transaction cannot be started, trans stays Nothing and every statement
                ' below runs directly on the connection, which is why each write has a connection
                ' branch and a transaction branch.
                trans = conn.BeginTransaction(IsolationLevel.Serializable)
            Catch ex As Exception
                trans = Nothing
            End Try

            storeShipmentID = New OleDbParameter("@ShipmentID", OleDbType.Integer)
            storeShipmentID.Value = shipment.StoreShipmentID

            '# set the status of the shipment in the store
            pending = New OleDbParameter("@Pending", OleDbType.Boolean)
            ' A void shipment puts the address back to pending, so GetNewShipments offers it
            ' again; a non-void one marks it as no longer pending.
            If shipment.ShipmentIsVoid Then pending.Value = True Else pending.Value = False
            If shipment.ShipmentIsBackorder Then
                If trans Is Nothing Then
                    OleDbHelper.ExecuteNonQuery(conn, _
                        CommandType.Text, _
                        "update OrderAddresses set BOPending=? where uid=?", _
                        pending, _
                        storeShipmentID)
                Else
                    OleDbHelper.ExecuteNonQuery(trans, _
                        CommandType.Text, _
                        "update OrderAddresses set BOPending=? where uid=?", _
                        pending, _
                        storeShipmentID)
                End If
            Else
                If trans Is Nothing Then
                    OleDbHelper.ExecuteNonQuery(conn, _
                        CommandType.Text, _
                        "update OrderAddresses set Pending=? where uid=?", _
                        pending, _
                        storeShipmentID)
                Else
                    OleDbHelper.ExecuteNonQuery(trans, _
                        CommandType.Text, _
                        "update OrderAddresses set Pending=? where uid=?", _
                        pending, _
                        storeShipmentID)
                End If
            End If

            '# set the tracking number and send date in the store
            tracking = New OleDbParameter("@TrackingNumber", OleDbType.VarWChar)
            backorderflag = New OleDbParameter("@BackOrderFlag", OleDbType.Boolean)
            backorderflag.Value = shipment.ShipmentIsBackorder
            shipDate = New OleDbParameter("@SentDate", OleDbType.VarWChar)
            ' Voiding clears the tracking number and sent date; otherwise a missing ship date is
            ' recorded as today's short date string, since SentDate is written as text.
            If shipment.ShipmentIsVoid Then
                tracking.Value = String.Empty
                shipDate.Value = String.Empty
            Else
                If shipment.IsShipmentTrackingNumberNull Then
                    tracking.Value = String.Empty
                Else
                    tracking.Value = shipment.ShipmentTrackingNumber
                End If

                If shipment.IsShipmentShipDateNull Then
                    shipDate.Value = DateTime.Now.ToShortDateString
                Else
                    shipDate.Value = shipment.ShipmentShipDate.ToShortDateString
                End If
            End If

            If trans Is Nothing Then
                OleDbHelper.ExecuteNonQuery(conn, _
                    CommandType.Text, _
                    "update OrderTracking set TrackingNumber=?, SentDate=? where ShipToAddressID=? and BackOrderFlag=?", _
                    tracking, _
                    shipDate, _
                    storeShipmentID, _
                    backorderflag)
            Else
                OleDbHelper.ExecuteNonQuery(trans, _
                    CommandType.Text, _
                    "update OrderTracking set TrackingNumber=?, SentDate=? where ShipToAddressID=? and BackOrderFlag=?", _
                    tracking, _
                    shipDate, _
                    storeShipmentID, _
                    backorderflag)
            End If

            '# set the shipped via code if it is set
            If shipment.ShipmentIsVoid = False Then

                carrier = New OleDbParameter("@ShipCarrierCode", OleDbType.VarWChar)

                ' The preferred means of setting a carrier is to use the processor tag's value.
                If Not shipment.IsShipmentProcessorNull AndAlso shipment.ShipmentProcessor <> String.Empty Then

                    ' The processor value is upper-cased and matched against four fixed
                    ' identifiers, each mapped to a fixed carrier code. Any other value is stored
                    ' itself, cut to its first 10 characters, so a 14-character value keeps only
                    ' its first 10.
                    Select Case shipment.ShipmentProcessor.ToUpper

                        Case "B70850E4-26DA-466C-896A-BFA393547DEE"

                            carrier.Value = "DHL"

                        Case "2B061F7A-152B-4BC0-B893-01D2015B349D"

                            carrier.Value = "USPS"

                        Case "14E04115-637D-40B4-B31F-DE6642D82F33"

                            carrier.Value = "FEDEX"

                        Case "D8C14CF8-DC37-401F-A770-A0C6A80E1AE7"

                            carrier.Value = "UPS"

                        Case Else

                            If shipment.ShipmentProcessor.Length > 10 Then
                                carrier.Value = shipment.ShipmentProcessor.Substring(0, 10)
                            Else
                                carrier.Value = shipment.ShipmentProcessor
                            End If

                    End Select


                ElseIf Not shipment.IsShipmentCarrierNull AndAlso shipment.ShipmentCarrier <> String.Empty Then
                    carrierCode = shipment.ShipmentCarrier
                    carrierPattern = String.Format("%{0}%", carrierCode)

                    ' Matches the carrier text against carrier names and codes, exactly or as a
                    ' substring, and takes the first row returned; with no match the text is
                    ' stored as given. This lookup opens its own connection and so runs outside
                    ' the transaction.
                    carrier.Value = OleDbHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select Code from ShippingCarriers" & _
                        " where Name = ? or Code = ? or Name like ? or Code like ?", _
                        New OleDbParameter("", carrierCode), New OleDbParameter("", carrierCode), _
                        New OleDbParameter("", carrierPattern), New OleDbParameter("", carrierPattern))

                    If carrier.Value Is Nothing OrElse carrier.Value Is System.Convert.DBNull Then
                        carrier.Value = shipment.ShipmentCarrier
                    End If

                ElseIf Not shipment.IsShipmentMethodNull AndAlso shipment.ShipmentMethod <> String.Empty Then
                    ' Finds the carrier whose method name contains the shipment's method text,
                    ' preferring the shortest method name, so "Ground" picks a method named
                    ' "Ground" over "Ground Saver". With no match the carrier code is left empty.
                    ' Like the query above, this uses its own connection.
                    methodPattern = String.Format("%{0}%", shipment.ShipmentMethod)
                    carrier.Value = OleDbHelper.ExecuteScalar(GetConnectionString, CommandType.Text, "select ShippingCarriers.Code" & _
                        " from ShippingCarriers inner join Shipping on Shipping.CarrierID = ShippingCarriers.uid" & _
                        " where Shipping.Method like ?" & _
                        " order by len(Shipping.Method)", _
                        New OleDbParameter("", methodPattern))

                    If carrier.Value Is Nothing OrElse carrier.Value Is System.Convert.DBNull Then
                        carrier.Value = String.Empty
                    End If

                Else
                    carrier.Value = String.Empty
                End If

                method = New OleDbParameter("@ShipMethod", OleDbType.VarWChar)

                ' The service name takes priority over the method; when both are missing the
                ' method is an empty string.
                If Not shipment.IsShipmentServiceNull AndAlso shipment.ShipmentService <> String.Empty Then
                    method.Value = shipment.ShipmentService
                ElseIf Not shipment.IsShipmentMethodNull Then
                    method.Value = shipment.ShipmentMethod
                Else
                    method.Value = String.Empty
                End If

                If Not carrier.Value Is String.Empty OrElse Not method.Value Is String.Empty Then
                    If trans Is Nothing Then
                        OleDbHelper.ExecuteNonQuery(conn, CommandType.Text, "update OrderAddresses set ShipCarrierCode = ? where uid = ?", carrier, storeShipmentID)
                        OleDbHelper.ExecuteNonQuery(conn, CommandType.Text, "update OrderAddresses set ShipMethod = ? where uid = ?", method, storeShipmentID)
                    Else
                        OleDbHelper.ExecuteNonQuery(trans, CommandType.Text, "update OrderAddresses set ShipCarrierCode = ? where uid = ?", carrier, storeShipmentID)
                        OleDbHelper.ExecuteNonQuery(trans, CommandType.Text, "update OrderAddresses set ShipMethod = ? where uid = ?", method, storeShipmentID)
                    End If
                End If
            End If

            If shipment.ShipmentIsVoid = False Then

                firstName = String.Empty
                middleInitial = String.Empty
                lastName = String.Empty

                ' Splits the attention line on spaces: one word is the first name, two are first
                ' and last, three are first, middle and last, and further words are dropped. A
                ' middle part longer than two characters is cut to its first letter, so "Ann Marie
                ' Lee" gives M while "Ann Jo Lee" keeps Jo.
                If Not shipment.IsShipToAttentionNull Then names = shipment.ShipToAttention.Split(Chr(32))

                If names.Length > 0 Then firstName = names(0)
                If names.Length > 1 Then lastName = names(1)
                If names.Length > 2 Then middleInitial = names(1)
                If middleInitial.Length > 2 Then middleInitial = middleInitial.Substring(0, 1)
                If names.Length > 2 Then lastName = names(2)

                '# update shipping address
                If trans Is Nothing Then
                    OleDbHelper.ExecuteNonQuery(conn, CommandType.Text, "UPDATE OrderAddresses SET " & _
                        "FirstName = ?, " & _
                            "MI = ?, " & _
                            "LastName = ?, " & _
                            "Company = ?, " & _
                            "Address1 = ?, " & _
                            "Address2 = ?, " & _
                            "City = ?, " & _
                            "State = ?, " & _
                            "Zip = ?, " & _
                            "Country = ?, " & _
                            "Phone = ?, " & _
                            "Fax = ?, " & _
                            "EMail = ? " & _
                            "WHERE uid = ?", _
                        New OleDbParameter("", firstName), _
                        New OleDbParameter("", middleInitial), _
                        New OleDbParameter("", lastName), _
                        New OleDbParameter("", shipment.ShipToCompany), _
                        New OleDbParameter("", shipment.ShipToAddress1), _
                        New OleDbParameter("", shipment.ShipToAddress2), _
                        New OleDbParameter("", shipment.ShipToCity), _
                        New OleDbParameter("", shipment.ShipToState), _
                        New OleDbParameter("", shipment.ShipToZip), _
                        New OleDbParameter("", shipment.ShipToCountry), _
                        New OleDbParameter("", shipment.ShipToPhone), _
                        New OleDbParameter("", shipment.ShipToFax), _
                        New OleDbParameter("", shipment.ShipToEmail), _
                        storeShipmentID)
                Else
                    OleDbHelper.ExecuteNonQuery(trans, CommandType.Text, "UPDATE OrderAddresses SET " & _
                        "FirstName = ?, " & _
                            "MI = ?, " & _
                            "LastName = ?, " & _
                            "Company = ?, " & _
                            "Address1 = ?, " & _
                            "Address2 = ?, " & _
                            "City = ?, " & _
                            "State = ?, " & _
                            "Zip = ?, " & _
                            "Country = ?, " & _
                            "Phone = ?, " & _
                            "Fax = ?, " & _
                            "EMail = ? " & _
                            "WHERE uid = ?", _
                        New OleDbParameter("", firstName), _
                        New OleDbParameter("", middleInitial), _
                        New OleDbParameter("", lastName), _
                        New OleDbParameter("", shipment.ShipToCompany), _
                        New OleDbParameter("", shipment.ShipToAddress1), _
                        New OleDbParameter("", shipment.ShipToAddress2), _
                        New OleDbParameter("", shipment.ShipToCity), _
                        New OleDbParameter("", shipment.ShipToState), _
                        New OleDbParameter("", shipment.ShipToZip), _
                        New OleDbParameter("", shipment.ShipToCountry), _
                        New OleDbParameter("", shipment.ShipToPhone), _
                        New OleDbParameter("", shipment.ShipToFax), _
                        New OleDbParameter("", shipment.ShipToEmail), _
                        storeShipmentID)
                End If
            End If

            ' Commits only when a transaction was started; without one each statement has already
            ' taken effect on its own.
            If Not trans Is Nothing Then trans.Commit()

        Catch ex As Exception
            ' Rolls back every write made in this call before rethrowing with the shipment id; the
            ' connection is disposed in the Finally block either way.
            If Not trans Is Nothing Then trans.Rollback()
            Throw New ApplicationException(String.Format("Can not update package {0}.", shipment.StoreShipmentID), ex)
        Finally
            If Not conn Is Nothing Then conn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Runs after UpdateShipment for non-void shipments: depending on the options it clears the
    ''' order's payment-pending flag, sends the customer email and updates the customer's saved
    ''' address. Failures in the payment and address steps are caught and dropped, while an email
    ''' failure propagates to ProcessUpdates, which records a conflict although the store has
    ''' already been updated.
    ''' </summary>
    Private Shared Sub PostProcessShipment(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal options As SendReceiveOptions)
        Dim conn As OleDbConnection
        Dim ds As DataSet

        Try

            If shipment.IsShipmentIsVoidNull Then Throw New ArgumentNullException("ShipmnetIsVoid")
            If shipment.ShipmentIsVoid Then Exit Sub

            conn = New OleDbConnection(GetConnectionString)
            conn.Open()

            Dim param As New OleDbParameter("@ShipmentID", OleDbType.Integer)
            param.Value = shipment.StoreShipmentID

            '----------------------------------------------------------------------------------
            '# Update the payment status
            If options.UpdatePaymentStatus Then
                ' Only a shipment reported as paid clears a flag: BOPaymentsPending for a
                ' backorder, PaymentsPending otherwise, on the Orders row that owns this address.
                If Not shipment.IsPaymentIsPendingNull AndAlso shipment.PaymentIsPending = False Then
                    Try
                        Dim orderId As New OleDbParameter("@OrderID", OleDbType.Integer)
                        orderId.Value = OleDbHelper.ExecuteScalar(conn, _
                            CommandType.Text, _
                            "select OrderID from OrderAddresses where uid=?", _
                            param)

                        If Not orderId.Value Is DBNull.Value Then
                            If shipment.ShipmentIsBackorder = True Then
                                OleDbHelper.ExecuteNonQuery(conn, _
                                    CommandType.Text, _
                                    "update Orders set BOPaymentsPending=0 where uid=?", _
                                    orderId)

                            Else
                                OleDbHelper.ExecuteNonQuery(conn, _
                                    CommandType.Text, _
                                    "update Orders set PaymentsPending=0 where uid=?", _
                                    orderId)
                            End If
                        End If

                    Catch ex As Exception

                    End Try
                End If


            End If

            '----------------------------------------------------------------------------------
            '#Send an Email Confirmation
            If options.SendCustomerEmail Then
                ' Requires a current HTTP request; the request's folder path is passed to
                ' EmailHelper together with the shipment id.
                Dim AppPath As String = HttpContext.Current.Request.MapPath(".")
                Dim helper As New EmailHelper
                helper.SendEmail(New Object() {shipment.StoreShipmentID, False, AppPath})
            End If

            '----------------------------------------------------------------------------------
            '# Update the main order address if the carrier changed the address.
            If options.UpdateCustomerAddress Then
                Try
                    Dim firstname As String = String.Empty
                    Dim lastname As String = String.Empty
                    Dim middleinitial As String = String.Empty

                    ' The Original version holds the ship-to values as they were before the client
                    ' edited them. The query finds the customer's saved Addresses row that equals
                    ' those original values field by field, and only then overwrites it with the
                    ' current values, so saved addresses that never matched this shipment are left
                    ' alone.
                    If Not shipment.IsNull(shipment.Table.Columns("ShipToAttention"), DataRowVersion.Original) Then
                        Dim names As String() = shipment("ShipToAttention", DataRowVersion.Original).ToString.Split(Chr(32))

                        ' Unlike UpdateShipment, the middle part is not shortened here, so the
                        ' saved MI must equal the original middle word exactly.
                        If names.Length > 0 Then firstname = names(0)
                        If names.Length > 1 Then lastname = names(1)
                        If names.Length > 2 Then lastname = names(2)
                        If names.Length > 2 Then middleinitial = names(1)
                    End If

                    Dim sqlUpdateAddress As String = "SELECT Addresses.uid" & _
                            " FROM OrderAddresses INNER JOIN" & _
                            " Orders ON OrderAddresses.OrderID = Orders.uid INNER JOIN" & _
                            " Addresses ON Orders.CustomerID = Addresses.CustomerID" & _
                            " WHERE Addresses.FirstName = ? AND Addresses.MI = ? AND" & _
                            " Addresses.LastName = ? AND Addresses.Company = ? AND" & _
                            " Addresses.Address1 = ? AND Addresses.Address2 = ? AND" & _
                            " Addresses.City = ? AND Addresses.State = ? AND Addresses.Zip = ? AND" & _
                            " Addresses.Country = ? AND OrderAddresses.uid = ?"

                    ds = OleDbHelper.ExecuteDataset(conn, _
                        CommandType.Text, _
                        sqlUpdateAddress, _
                        New OleDbParameter("", firstname), _
                        New OleDbParameter("", middleinitial), _
                        New OleDbParameter("", lastname), _
                        New OleDbParameter("", shipment("ShipToCompany", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToAddress1", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToAddress2", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToCity", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToState", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToZip", DataRowVersion.Original)), _
                        New OleDbParameter("", shipment("ShipToCountry", DataRowVersion.Original)), _
                        param)

                    If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

                        firstname = String.Empty
                        middleinitial = String.Empty
                        lastname = String.Empty

                        Dim names As String() = New String() {}

                        If Not shipment.IsShipToAttentionNull Then names = shipment.ShipToAttention.Split(Chr(32))
                        If names.Length > 0 Then firstname = names(0)
                        If names.Length > 1 Then lastname = names(1)
                        If names.Length > 2 Then lastname = names(2)
                        If names.Length > 2 Then middleinitial = names(1)

                        Dim ship As New ShippingAddress

                        If Not shipment.IsShipToCityNull Then ship.City = shipment.ShipToCity
                        If Not shipment.IsShipToCompanyNull Then ship.CompanyName = shipment.ShipToCompany
                        If Not shipment.IsShipToCountryNull Then ship.Country = shipment.ShipToCountry
                        If Not shipment.IsShipToEmailNull Then ship.EmailAddress = shipment.ShipToEmail
                        If Not shipment.IsShipToFaxNull Then ship.FaxNumber = shipment.ShipToFax
                        ship.FirstName = firstname
                        If Not shipment.IsShipToIsResidentialNull Then ship.IsResidential = shipment.ShipToIsResidential
                        ' The key is the matched Addresses.uid, so UpdateShipperAddress rewrites
                        ' exactly that row.
                        ship.Key = ds.Tables(0).Rows(0)(0)
                        ship.LastName = lastname
                        ship.MiddleInitial = middleinitial
                        If Not shipment.IsShipToPhoneNull Then ship.PhoneNumber = shipment.ShipToPhone
                        If Not shipment.IsShipToZipNull Then ship.PostalCode = shipment.ShipToZip
                        If Not shipment.IsShipToStateNull Then ship.State = shipment.ShipToState
                        If Not shipment.IsShipToAddress1Null Then ship.Street1 = shipment.ShipToAddress1
                        If Not shipment.IsShipToAddress2Null Then ship.Street2 = shipment.ShipToAddress2

                        UpdateShipperAddress(ship)
                    End If

                Catch ex As Exception

                Finally
                    If Not ds Is Nothing Then ds.Dispose()
                End Try
            End If

        Finally
            If Not conn Is Nothing Then conn.Dispose()
        End Try
    End Sub
#End Region

End Class
