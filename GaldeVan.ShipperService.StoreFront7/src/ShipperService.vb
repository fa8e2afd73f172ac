' Makes a licensed web service for a StoreFront 7 store by filling in the store hooks of
' ShipperServiceBase. The constructor validates the license before any hook runs. Most hooks pass
' their arguments straight to StoreDatalayer and return its result unchanged.
' GetStoreInformationFromStore combines attributes of the loaded StoreFront assembly with values
' from the database. GetIdentity turns the credentials in Me.Username into a ServiceUser.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Security.Principal
Imports System.Web
Imports System.Web.Services

Imports GaldeVan.Licensing

''' <summary>
''' The StoreFront 7 service implementation class: each store hook of the base class hands on to
''' StoreDatalayer, which reads and writes the store's database.
''' </summary>
<WebService(Namespace:="http://galdevan.net/ShipperService/2005-12-05", _
    Description:="Shipper Service for StoreFront 7 by GaldeVan."), _
   LicenseProvider(GetType(ExtendedLicenseProvider))> _
Public Class ShipperService
    Inherits ShipperServiceBase

    ''' <summary>
    ''' License validation
    ''' </summary>
    Public Sub New()
        Try
            ' LicenseManager.Validate throws LicenseException when no valid license is found
            ' for this type; HandleLicensingException turns it into the refusal.
            _license = LicenseManager.Validate(GetType(ShipperService), Me)
        Catch ex As LicenseException
            ' On this path _license is never assigned, and whatever happens next is up to the base
            ' class's HandleLicensingException.
            HandleLicensingException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Administrators are checked with IsAdminAuthentic, while GetIdentity checks ordinary service
    ''' users with IsUserAuthentic.
    ''' </summary>
    Protected Overrides Function AuthorizedInStore(ByVal username As String, ByVal password As String) As Boolean
        Return StoreDatalayer.IsAdminAuthentic(username, password)
    End Function

    Protected Overrides Function ChangePasswordInStore(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return StoreDatalayer.ChangePassword(username, oldPassword, newPassword)
    End Function

    Protected Overrides Function GetDropShippersFromStore() As String()
        Return StoreDatalayer.GetDropShippers()
    End Function

    ''' <summary>
    ''' StoreFront keeps no salt: its passwords are stored encrypted (StoreFrontAccess).
    ''' </summary>
    Protected Overrides Function GetSaltFromStore(ByVal username As String) As String
        ' The same empty text is returned for every username, whether or not the user exists.
        Return String.Empty
    End Function

    Protected Overrides Function GetShipperAddressFromStore(ByVal name As String) As ShippingAddress
        Return StoreDatalayer.GetShipperAddress(name)
    End Function

    Protected Overrides Function GetShippingMethodsFromStore() As ShippingMethod()
        Return StoreDatalayer.GetShippingMethods()
    End Function

    ''' <summary>
    ''' The product name and version come from the store's assembly "StoreFront" (which the
    ''' EmailHelper also uses); without a product attribute the name is "StoreFront 7".
    ''' </summary>
    Protected Overrides Function GetStoreInformationFromStore() As StoreInformation
        Dim store As StoreInformation
        ' Loading by simple name throws if the StoreFront assembly cannot be found, and that
        ' exception leaves this method uncaught.
        Dim assembly As Assembly = Assembly.Load("StoreFront")
        ' Only the first AssemblyProductAttribute is used. If there is none, store stays Nothing
        ' and the fallback below is taken.
        For Each attribute As Object In assembly.GetCustomAttributes(False)
            If TypeOf (attribute) Is AssemblyProductAttribute Then
                store = New StoreInformation(CType(attribute, AssemblyProductAttribute).Product)
                Exit For
            End If
        Next
        If store Is Nothing Then store = New StoreInformation("StoreFront 7")

        store.Email = StoreDatalayer.GetPrimaryEmail()
        store.Name = StoreDatalayer.GetStoreName()
        store.ProductVersion = assembly.GetName().Version.ToString()
        Return store
    End Function

    Protected Overrides Function GetUsernamesFromStore() As String()
        Return StoreDatalayer.GetUsernames()
    End Function

    ''' <summary>
    ''' This uses the assembly of the runtime type, so a subclass declared in another assembly would
    ''' report its own name and version.
    ''' </summary>
    Protected Overrides Function GetVersionOfService() As VersionInformation
        Return New VersionInformation( _
            Me.[GetType]().Assembly.GetName().Name, _
            Me.[GetType]().Assembly.GetName().Version)
    End Function

    Protected Overrides Function SendReceiveShipmentsFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Return StoreDatalayer.SendReceiveShipments(shipments, options)
    End Function

    Protected Overrides Function SendShipmentsToStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        ' Sending maps to StoreDatalayer.ShipFromStore, and the dataset it returns is handed back
        ' to the caller.
        Return StoreDatalayer.ShipFromStore(shipments, options)
    End Function

    Protected Overrides Sub UpdateShipperAddressInStore(ByVal address As ShippingAddress)
        StoreDatalayer.UpdateShipperAddress(address)
    End Sub

    Protected Overrides Function GetIdentity() As IIdentity
        ' Nothing, meaning no identity, is returned outside an HTTP request, when no credentials
        ' object is present, or when either the username or the password is missing.
        If HttpContext.Current Is Nothing Then Return Nothing
        If Me.Username Is Nothing Then Return Nothing
        If Me.Username.Username Is Nothing OrElse _
            Me.Username.Password Is Nothing Then Return Nothing

        ' An identity is built even for wrong credentials. The outcome of IsUserAuthentic travels
        ' only in the third argument, so callers must check it rather than relying on a
        ' non-Nothing result.
        Return New ServiceUser(Me.Username.Username, _
            AuthenticationType.StoreFrontAuthentication, _
            StoreDatalayer.IsUserAuthentic(Me.Username.Username, Me.Username.Password))
    End Function

End Class
