Imports System.Security.Principal
Imports Svc = GaldeVan.ShipperService

' A store's ShipperService behind a licence the test builds itself, with a salt per user; the
' store calls that the tests don't reach throw.
Public Class StoreService
    Inherits Svc.ShipperServiceBase
    ''' <summary>
    ''' Public so a test can set it before a call; GetIdentity returns it as it stands, Nothing
    ''' until a test assigns one.
    ''' </summary>
    Public Identity As IIdentity
    Public Sub New(ByVal serialNumber As String)
        ' The licence comes only from the serial number passed in, so each test picks its licence
        ' by choosing the serial.
        _license = New GaldeVan.Licensing.ExtendedLicense(serialNumber)
    End Sub
    Protected Overrides Function GetSaltFromStore(ByVal username As String) As String
        ' The salt is built from the username alone, so "admin" gets "salt of admin" and "clerk"
        ' gets "salt of clerk": fixed for a user and different between users.
        Return "salt of " & username
    End Function
    Protected Overrides Function GetIdentity() As IIdentity
        Return Identity
    End Function
    Protected Overrides Function GetDropShippersFromStore() As String()
        ' Builds a new two-name array on every call, so a caller that changes the result does not
        ' alter later calls.
        Return New String() {"Acme", "Zeta"}
    End Function
    Protected Overrides Function GetUsernamesFromStore() As String()
        ' Builds a new array of the same two usernames on every call.
        Return New String() {"admin", "clerk"}
    End Function
    Protected Overrides Function AuthorizedInStore(ByVal username As String, ByVal password As String) As Boolean
        ' Throwing rather than returning False keeps an unexpected call to this method from
        ' passing as a denied login.
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function ChangePasswordInStore(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function GetShipperAddressFromStore(ByVal name As String) As Svc.ShippingAddress
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function GetShippingMethodsFromStore() As Svc.ShippingMethod()
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function GetStoreInformationFromStore() As Svc.StoreInformation
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function GetVersionOfService() As Svc.VersionInformation
        ' Even the version query throws, so a test reaching it fails.
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function SendReceiveShipmentsFromStore(ByVal shipments As Svc.ShipperDataset, ByVal options As Svc.SendReceiveOptions) As Svc.ShipperDataset
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function SendShipmentsToStore(ByVal shipments As Svc.ShipperDataset, ByVal options As Svc.SendReceiveOptions) As Svc.ShipperDataset
        Throw New NotSupportedException()
    End Function
    Protected Overrides Sub UpdateShipperAddressInStore(ByVal address As Svc.ShippingAddress)
        Throw New NotSupportedException()
    End Sub
End Class
