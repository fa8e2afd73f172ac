Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Reflection
Imports System.Security.Principal
Imports System.Web
Imports System.Web.Services

Imports GaldeVan.Licensing
Imports GaldeVan.ShipperService


''' <summary>
''' The BVC service implementation class.
''' </summary>
<WebService(Namespace:="http://galdevan.net/ShipperService/2005-12-05", _
    Description:="Shipper Service for BVC2004 by GaldeVan."), _
   LicenseProvider(GetType(ExtendedLicenseProvider))> _
Public Class ShipperService
    Inherits ShipperServiceBase

    ''' <summary>
    ''' License validation
    ''' </summary>
    Public Sub New()
        ' Begin License validation.
        Try
            ' LicenseManager.Validate throws LicenseException when no valid license is found
            ' for this type. The exception is passed to HandleLicensingException instead of
            ' ending construction here.
            _license = LicenseManager.Validate(GetType(ShipperService), Me)
        Catch ex As LicenseException
            HandleLicensingException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Verify the user against the database authentication.
    ''' </summary>
    Protected Overrides Function AuthorizedInStore(ByVal username As String, ByVal password As String) As Boolean
        Return StoreDatalayer.IsAdminAuthentic(username, password)
    End Function

    ''' <summary>
    ''' Change a user's password in the store's database.
    ''' </summary>
    Protected Overrides Function ChangePasswordInStore(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return StoreDatalayer.ChangePassword(username, oldPassword, newPassword)
    End Function

    ''' <summary>
    ''' Get a listing of all the Drop shippers from the store.
    ''' </summary>
    Protected Overrides Function GetDropShippersFromStore() As String()
        Return StoreDatalayer.GetDropShippers()
    End Function

    ''' <summary>
    ''' Callers always get a non-null salt. A user with no stored salt gets an empty string.
    ''' </summary>
    Protected Overrides Function GetSaltFromStore(ByVal username As String) As String
        Dim salt As String = StoreDatalayer.GetSalt(username)
        If salt Is Nothing Then salt = String.Empty
        Return salt
    End Function

    ''' <summary>
    ''' Get a shipping address from the store.
    ''' </summary>
    Protected Overrides Function GetShipperAddressFromStore(ByVal name As String) As ShippingAddress
        ' The caller's own credentials are passed on to the data layer for every store call.
        Return StoreDatalayer.GetShipperAddress(name, Me.Username.Username, Me.Username.Password)
    End Function

    ''' <summary>
    ''' Get a listing of shipping methods from the store.
    ''' </summary>
    Protected Overrides Function GetShippingMethodsFromStore() As ShippingMethod()
        Return StoreDatalayer.GetShippingMethods(Me.Username.Username, Me.Username.Password)
    End Function

    ''' <summary>
    ''' Get information about the store.
    ''' </summary>
    Protected Overrides Function GetStoreInformationFromStore() As StoreInformation
        Dim store As StoreInformation
        ' This loads the store's assembly, not this service's. It throws if the assembly
        ' cannot be found.
        Dim assembly As Assembly = Assembly.Load("BVC2004")
        Dim attributes() As Object = assembly.GetCustomAttributes(False)
        ' The first AssemblyProductAttribute found supplies the product name.
        For Each attribute As Object In attributes
            If TypeOf (attribute) Is AssemblyProductAttribute Then
                store = New StoreInformation(CType(attribute, AssemblyProductAttribute).Product)
                Exit For
            End If
        Next
        ' If the store assembly carries no product attribute, the fixed name is used.
        If store Is Nothing Then store = New StoreInformation("BVC2004")

        store.Email = StoreDatalayer.GetPrimaryEmail()
        store.Name = StoreDatalayer.GetStoreName()
        ' This is the store assembly's version. GetVersionOfService reports this service's
        ' version.
        store.ProductVersion = assembly.GetName().Version.ToString()

        Return store
    End Function

    ''' <summary>
    ''' Get a listing of store admin user names from the store.
    ''' </summary>
    Protected Overrides Function GetUsernamesFromStore() As String()
        Return StoreDatalayer.GetUserNames()
    End Function

    ''' <summary>
    ''' Get information about the service.
    ''' </summary>
    Protected Overrides Function GetVersionOfService() As VersionInformation
        ' The name and version come from this service's own assembly, so they change with each
        ' build of the service.
        Return New VersionInformation( _
            Me.[GetType]().Assembly.GetName().Name, _
            Me.[GetType]().Assembly.GetName().Version)
    End Function

    ''' <summary>
    ''' Ship passed package and return an updated dataset
    ''' </summary>
    Protected Overrides Function SendReceiveShipmentsFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Return StoreDatalayer.SendReceiveShipments(shipments, options, Me.Username.Username, Me.Username.Password)
    End Function

    ''' <summary>
    ''' Send shipments out of the store's database.
    ''' </summary>
    Protected Overrides Function SendShipmentsToStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Return StoreDatalayer.ShipFromStore(shipments, options, Me.Username.Username, Me.Username.Password)
    End Function

    ''' <summary>
    ''' Update the shipper's shipping address in the store's database.
    ''' </summary>
    Protected Overrides Sub UpdateShipperAddressInStore(ByVal address As ShippingAddress)
        StoreDatalayer.UpdateShipperAddress(address, Me.Username.Username, Me.Username.Password)
    End Sub

    ''' <summary>
    ''' Get the service user's identity.
    ''' </summary>
    Protected Overrides Function GetIdentity() As IIdentity
        ' Outside an HTTP request, or without both a user name and a password, no identity is
        ' returned.
        If HttpContext.Current Is Nothing Then Return Nothing
        If Me.Username Is Nothing Then Return Nothing
        If Me.Username.Username Is Nothing OrElse _
            Me.Username.Password Is Nothing Then Return Nothing

        ' The authenticated flag comes from IsUserAuthentic, which is a separate check from
        ' the IsAdminAuthentic used by AuthorizedInStore.
        Return New ServiceUser(Me.Username.Username, _
            AuthenticationType.BVC2004Authentication, _
            StoreDatalayer.IsUserAuthentic(Me.Username.Username, Me.Username.Password))
    End Function

End Class
