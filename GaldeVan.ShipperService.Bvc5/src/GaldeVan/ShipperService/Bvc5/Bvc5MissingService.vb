Imports System.ComponentModel
Imports System.Web.Services
Imports GaldeVan.ShipperService.Bvc5.MissingBVC5Services3
Imports SSBvc5Services = GaldeVan.ShipperService.Bvc5.BVC5Services3

Namespace Global.GaldeVan.ShipperService.Bvc5
''' <summary>
''' The server side of Bvc5Service.asmx, the helper service of the adapter (MissingBVC5Services3
''' is its client): store lookups that the store's own web services lack. It sits beside the
''' Shipper Service and answers from the store's web services, with the caller's store token.
''' </summary>
<WebService(Name:="Bvc5Service", Namespace:="http://galdevan.net/bvc5/", Description:="Store lookups for the Shipper Service for BVC5 by GaldeVan.")> _
<WebServiceBinding(Name:="Bvc5ServiceSoap", [Namespace]:="http://galdevan.net/bvc5/")> _
Public Class Bvc5MissingService
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' The user names of the store.
    ''' </summary>
    <WebMethod()> _
    Public Function Membership_UserAccount_GetUserNames(ByVal token As MissingBVC5Services3.AuthenticationToken) As String()
        Dim storeToken As SSBvc5Services.AuthenticationToken = GetStoreToken(token)
        Dim names As New List(Of String)
        Dim users() As SSBvc5Services.UserAccount = BVC5ServiceAccess.Membership_UserAccount_FindAll(storeToken)
        If users IsNot Nothing Then
            For Each user As SSBvc5Services.UserAccount In users
                names.Add(user.UserName)
            Next
        End If
        Return names.ToArray()
    End Function

    ''' <summary>
    ''' The shipping providers that the store's shipping methods use, each once.
    ''' </summary>
    <WebMethod()> _
    Public Function Shipping_ShippingProvider_FindAll(ByVal token As MissingBVC5Services3.AuthenticationToken) As MissingBVC5Services3.ShippingProvider()
        Dim storeToken As SSBvc5Services.AuthenticationToken = GetStoreToken(token)
        Dim providers As New List(Of MissingBVC5Services3.ShippingProvider)
        Dim methods() As SSBvc5Services.ShippingMethod = BVC5ServiceAccess.Shipping_ShippingMethod_FindAll(storeToken)
        If methods IsNot Nothing Then
            For Each method As SSBvc5Services.ShippingMethod In methods
                If method.ShippingProviderId = String.Empty Then Continue For
                If providers.Exists(Function(p As MissingBVC5Services3.ShippingProvider) String.Compare(p.Bvin, method.ShippingProviderId, True) = 0) Then Continue For
                Dim provider As MissingBVC5Services3.ShippingProvider = FindProvider(storeToken, method.ShippingProviderId)
                If provider IsNot Nothing Then providers.Add(provider)
            Next
        End If
        Return providers.ToArray()
    End Function

    ''' <summary>
    ''' The shipping provider with that bvin, or Nothing.
    ''' </summary>
    <WebMethod()> _
    Public Function Shipping_ShippingProvider_FindByBvin(ByVal token As MissingBVC5Services3.AuthenticationToken, ByVal bvin As String) As MissingBVC5Services3.ShippingProvider
        Return FindProvider(GetStoreToken(token), bvin)
    End Function

    Private Shared Function FindProvider(ByVal token As SSBvc5Services.AuthenticationToken, ByVal bvin As String) As MissingBVC5Services3.ShippingProvider
        Dim service As SSBvc5Services.WebServices3 = Nothing
        Try
            service = New MyBVC5Services3()
            service.Url = StoreDatalayer.GetSiteUrl().TrimEnd("/"c, "\"c) & "/" & System.IO.Path.GetFileName(service.Url)
            Dim name As String = service.Shipping_ShippingProvider_FindName(token, bvin)
            If token.TokenRejected Then Throw New ApplicationException("You are not authorized to access the underlying store.")
            If name = String.Empty Then Return Nothing
            Dim provider As New MissingBVC5Services3.ShippingProvider
            provider.Bvin = bvin
            provider.Name = name
            Return provider
        Finally
            If service IsNot Nothing Then service.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The caller's token as the store's web services take it. Without one the call is refused.
    ''' </summary>
    Private Shared Function GetStoreToken(ByVal token As MissingBVC5Services3.AuthenticationToken) As SSBvc5Services.AuthenticationToken
        If token Is Nothing OrElse token.Bvin = String.Empty Then Throw New ApplicationException("You are not authorized to access the underlying store.")
        Dim storeToken As New SSBvc5Services.AuthenticationToken()
        storeToken.Bvin = token.Bvin
        storeToken.ExpirationDate = token.ExpirationDate
        storeToken.ExpirationDateUTC = token.ExpirationDateUTC
        storeToken.IsExpired = token.IsExpired
        storeToken.LastUpdated = token.LastUpdated
        storeToken.TokenRejected = token.TokenRejected
        storeToken.UserBvin = token.UserBvin
        Return storeToken
    End Function
End Class
End Namespace
