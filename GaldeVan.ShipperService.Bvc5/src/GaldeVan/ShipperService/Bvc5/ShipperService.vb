' Connects ShipperServiceBase's web service operations to a BVC5 store. Each override forwards to
' StoreDatalayer, and most pass along the username and password held in MyBase.Username.
' GetIdentity uses the same credentials to build the caller's identity. The constructor validates
' a license when the service is created and passes any licensing failure to the base class
' handler.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System.ComponentModel
Imports System.Web.Services

Namespace Global.GaldeVan.ShipperService.Bvc5
<WebService( _
Namespace:="http://galdevan.net/ShipperService/2005-12-05", _
Description:="Shipper Service for BVC5 by GaldeVan." _
)> _
<LicenseProvider(GetType(GaldeVan.Licensing.ExtendedLicenseProvider))> _
Public Class ShipperService
    Inherits ShipperServiceBase

    'Since my ServiceUser is a custom version, I need to override GetIdentity to create an instance
    Public Sub New()
        MyBase.New()
        ' LicenseManager.Validate throws LicenseException when no valid license is granted. That
        ' exception is passed to HandleLicensingException instead of propagating from this
        ' constructor.
        Try
            'This command will force the provider to start up
            Me._License = LicenseManager.Validate(GetType(ShipperService), Me)
        Catch licExc As LicenseException
            'Handle the exception
            MyBase.HandleLicensingException(licExc)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the credentials as a store administrator, whereas GetIdentity checks them with
    ''' IsUserAuthentic.
    ''' </summary>
    Protected Overrides Function AuthorizedInStore(ByVal username As String, ByVal password As String) As Boolean
        Return StoreDatalayer.IsAdminAuthentic(username, password)
    End Function

    Protected Overrides Function ChangePasswordInStore(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return StoreDatalayer.ChangePassword(username, oldPassword, newPassword)
    End Function

    Protected Overrides Function GetDropShippersFromStore() As String()
        Return StoreDatalayer.GetDropShippers(MyBase.Username.Username, MyBase.Username.Password)
    End Function

    ''' <summary>
    ''' No salt is supplied; an empty string is always returned.
    ''' </summary>
    Protected Overrides Function GetSaltFromStore(ByVal username As String) As String
        Return String.Empty
    End Function

    Protected Overrides Function GetShipperAddressFromStore(ByVal name As String) As ShippingAddress
        Return StoreDatalayer.GetShipperAddress(name, MyBase.Username.Username, MyBase.Username.Password)
    End Function

    Protected Overrides Function GetShippingMethodsFromStore() As ShippingMethod()
        Return StoreDatalayer.GetShippingMethods(MyBase.Username.Username, MyBase.Username.Password)
    End Function

    Protected Overrides Function GetStoreInformationFromStore() As StoreInformation
        ' Loading by name throws if the store's core assembly cannot be found. The product name
        ' comes from the first AssemblyProductAttribute, with "BVC5" used if none is present.
        Dim bvc5Assembly As Reflection.Assembly = Reflection.Assembly.Load("BVSoftware.Bvc5.Core")
        Dim info As StoreInformation = Nothing
        For Each attribute As Object In bvc5Assembly.GetCustomAttributes(False)
            If TypeOf attribute Is Reflection.AssemblyProductAttribute Then
                info = New StoreInformation(CType(attribute, Reflection.AssemblyProductAttribute).Product)
                Exit For
            End If
        Next
        If info Is Nothing Then info = New StoreInformation("BVC5")
        info.Email = StoreDatalayer.GetPrimaryEmail()
        info.Name = StoreDatalayer.GetStoreName()
        ' The reported version is the store assembly's version, not this service's version, which
        ' GetVersionOfService returns.
        info.ProductVersion = bvc5Assembly.GetName.Version.ToString()
        Return info
    End Function

    Protected Overrides Function GetUsernamesFromStore() As String()
        Return StoreDatalayer.GetUserNames(MyBase.Username.Username, MyBase.Username.Password)
    End Function

    Protected Overrides Function GetVersionOfService() As VersionInformation
        Return New VersionInformation(Me.GetType.Assembly.GetName.Name, Me.GetType.Assembly.GetName.Version)
    End Function

    Protected Overrides Function SendReceiveShipmentsFromStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Return StoreDatalayer.SendReceiveShipments(shipments, options, MyBase.Username.Username, MyBase.Username.Password)
    End Function

    Protected Overrides Function SendShipmentsToStore(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
        Return StoreDatalayer.ShipFromStore(shipments, options, MyBase.Username.Username, MyBase.Username.Password)
    End Function

    Protected Overrides Sub UpdateShipperAddressInStore(ByVal address As ShippingAddress)
        StoreDatalayer.UpdateShipperAddress(address, MyBase.Username.Username, MyBase.Username.Password)
    End Sub

    ''' <summary>
    ''' Returns Nothing outside an HTTP request or when either credential part is missing. Otherwise
    ''' it returns a ServiceUser whose third argument is the result of IsUserAuthentic for those
    ''' credentials.
    ''' </summary>
    Protected Overrides Function GetIdentity() As System.Security.Principal.IIdentity
        If (System.Web.HttpContext.Current Is Nothing) Then Return Nothing
        'The Username has been set already in all the implementations of OnBeginExec and the Security Heading
        'Was set in AuthenticateShipperService
        If (Me.Username Is Nothing) Then Return Nothing
        If Username.Username Is Nothing OrElse Username.Password Is Nothing Then Return Nothing
        Return New ServiceUser(Username.Username, AuthenticationType.BVC5Authentication, StoreDatalayer.IsUserAuthentic(Username.Username, Username.Password))
    End Function
End Class
End Namespace
