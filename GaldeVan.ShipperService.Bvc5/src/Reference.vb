' Client-side proxy for a SOAP web service, built on SoapHttpClientProtocol from
' System.Web.Services. The constructor points it at a default host-local endpoint and decides
' whether default credentials apply. The shadowed Url and UseDefaultCredentials properties share a
' flag that records whether a caller chose credentials explicitly. When the URL moves from an
' address that passes the local-file-system check to one that does not, default credentials are
' dropped unless the caller set them. The class also declares completion events for the service
' operations, each typed by a matching handler delegate.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Callers who target another server must assign Url after construction, which runs the
    ''' credential logic in the shadowed setter below.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.Url = "http://localhost/bvc5sp2/webservices3.asmx"
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' This assignment goes through the shadowed setter, which sets the explicit flag to
            ' true. The next line resets it to false so the credentials count as an automatic
            ' default rather than a caller's choice, which lets a later move to a non-local URL
            ' switch them off.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Setting the flag true here means later Url assignments never change
            ' UseDefaultCredentials on their own.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows rather than overrides the base Url, so the credential logic runs only when the
    ''' property is reached through a WebServices3-typed reference; a reference typed as the base
    ''' class bypasses it.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current URL passes the local check, the caller
            ' has not set credentials, and the new value fails the check. Example: the object
            ' starts at the default localhost URL and then Url is set to a remote address, so
            ' UseDefaultCredentials becomes false before the URL changes.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writing through MyBase leaves the explicit flag false, so this stays an
                ' automatic change and not a caller's choice.
                MyBase.UseDefaultCredentials = false
            End If
            ' The base URL is updated only after the check, so the condition above compares the
            ' old URL with the new value.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadowed for the same reason as Url: any write through this property, true or false, counts
    ''' as an explicit choice.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' After construction, no member here resets the flag, so one explicit write stops all
            ' later automatic credential changes.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Each event is named for a service operation with a Completed suffix and typed by a delegate
    ''' of the same name ending in EventHandler.
    ''' </summary>
    Public Event Payment_AvailablePayments_CollectibleMethodsCompleted As Payment_AvailablePayments_CollectibleMethodsCompletedEventHandler
    
    Public Event Security_FraudCheckData_HasViolationsCompleted As Security_FraudCheckData_HasViolationsCompletedEventHandler
    
    Public Event Security_FraudCheckData_FailureSummaryCompleted As Security_FraudCheckData_FailureSummaryCompletedEventHandler
    
    Public Event Security_FraudRule_FindByBvinCompleted As Security_FraudRule_FindByBvinCompletedEventHandler
    
    Public Event Security_FraudRule_InsertCompleted As Security_FraudRule_InsertCompletedEventHandler
    
    Public Event Security_FraudRule_UpdateCompleted As Security_FraudRule_UpdateCompletedEventHandler
    
    Public Event Security_FraudRule_DeleteCompleted As Security_FraudRule_DeleteCompletedEventHandler
    
    Public Event Security_FraudRule_FindAllCompleted As Security_FraudRule_FindAllCompletedEventHandler
    
    Public Event Security_FraudRule_HasViolationsCompleted As Security_FraudRule_HasViolationsCompletedEventHandler
    
    ''' <summary>
    ''' The events from here down cover shipping operations: providers, packages, shipping groups,
    ''' shipping methods with their custom properties, and provider lookups.
    ''' </summary>
    Public Event Shipping_AvailableProviders_FindProviderByIdCompleted As Shipping_AvailableProviders_FindProviderByIdCompletedEventHandler
    
    Public Event Shipping_Package_ItemsToXmlCompleted As Shipping_Package_ItemsToXmlCompletedEventHandler
    
    Public Event Shipping_Package_ItemsFromXmlCompleted As Shipping_Package_ItemsFromXmlCompletedEventHandler
    
    Public Event Shipping_Package_ShipCompleted As Shipping_Package_ShipCompletedEventHandler
    
    Public Event Shipping_Package_FindDeclaredValueCompleted As Shipping_Package_FindDeclaredValueCompletedEventHandler
    
    Public Event Shipping_Package_FindByBvinCompleted As Shipping_Package_FindByBvinCompletedEventHandler
    
    Public Event Shipping_Package_FindByOrderIDCompleted As Shipping_Package_FindByOrderIDCompletedEventHandler
    
    Public Event Shipping_Package_InsertCompleted As Shipping_Package_InsertCompletedEventHandler
    
    Public Event Shipping_Package_UpdateCompleted As Shipping_Package_UpdateCompletedEventHandler
    
    Public Event Shipping_Package_DeleteCompleted As Shipping_Package_DeleteCompletedEventHandler
    
    Public Event Shipping_ShippingGroup_GenerateDimensionsCompleted As Shipping_ShippingGroup_GenerateDimensionsCompletedEventHandler
    
    Public Event Shipping_ShippingGroup_CloneCompleted As Shipping_ShippingGroup_CloneCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_GetRatesCompleted As Shipping_ShippingMethod_GetRatesCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_GetRates_ForGroupsCompleted As Shipping_ShippingMethod_GetRates_ForGroupsCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_FindByBvinCompleted As Shipping_ShippingMethod_FindByBvinCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_InsertCompleted As Shipping_ShippingMethod_InsertCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_UpdateCompleted As Shipping_ShippingMethod_UpdateCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_DeleteCompleted As Shipping_ShippingMethod_DeleteCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_FindAllCompleted As Shipping_ShippingMethod_FindAllCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertyExistsCompleted As Shipping_ShippingMethod_CustomPropertyExistsCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertySetCompleted As Shipping_ShippingMethod_CustomPropertySetCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertyGetCompleted As Shipping_ShippingMethod_CustomPropertyGetCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertyRemoveCompleted As Shipping_ShippingMethod_CustomPropertyRemoveCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertiesToXmlCompleted As Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEventHandler
    
    Public Event Shipping_ShippingMethod_CustomPropertiesFromXmlCompleted As Shipping_ShippingMethod_CustomPropertiesFromXmlCompletedEventHandler
    
    ''' <summary>
    ''' The three GetRates variants, for a single call, one group and multiple groups, each have
    ''' their own event and handler type, so a subscriber must attach to the event that matches the
    ''' operation it invoked.
    ''' </summary>
    Public Event Shipping_ShippingProvider_GetRatesCompleted As Shipping_ShippingProvider_GetRatesCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_GetRates_ForGroupCompleted As Shipping_ShippingProvider_GetRates_ForGroupCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompleted As Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_GetTrackingUrlCompleted As Shipping_ShippingProvider_GetTrackingUrlCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_ListServiceCodesCompleted As Shipping_ShippingProvider_ListServiceCodesCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_OptimizeGroupsCompleted As Shipping_ShippingProvider_OptimizeGroupsCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_OptimizeSingleGroupCompleted As Shipping_ShippingProvider_OptimizeSingleGroupCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindByBvinCompleted As Shipping_ShippingProvider_FindByBvinCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindNameCompleted As Shipping_ShippingProvider_FindNameCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindSupportsTrackingCompleted As Shipping_ShippingProvider_FindSupportsTrackingCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompleted As Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindRequiresCityCompleted As Shipping_ShippingProvider_FindRequiresCityCompletedEventHandler
    
    Public Event Shipping_ShippingProvider_FindRequiresStateCompleted As Shipping_ShippingProvider_FindRequiresStateCompletedEventHandler
    
End Class
