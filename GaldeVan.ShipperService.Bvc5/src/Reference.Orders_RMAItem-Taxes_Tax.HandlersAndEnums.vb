' Declares the enumerations and event-handler delegate types that the program's web service client
' uses for catalog, order, RMA, payment, fraud-rule, shipping and tax data. Each enum carries
' XmlTypeAttribute with a schema namespace, so XmlSerializer reads and writes its members by name
' within that namespace. Pairs such as SpecialProductTypes and SpecialProductTypes1, or
' ProductInventoryMode and ProductInventoryMode1, keep one XML type name through TypeName and
' differ only by namespace, so both can exist side by side in VB. Each delegate takes a sender and
' its own CompletedEventArgs type, matching the event-based asynchronous call pattern. Option
' Strict Off permits implicit narrowing conversions and late binding in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Members get implicit values in declaration order: NotAvailable is 0, Available is 1 and NotSet
''' is 2. The default value of a field of this type is therefore NotAvailable, not NotSet.
''' XmlSerializer writes the member name, such as "Available", and never the number. Renaming a
''' member changes the XML it reads and writes. Reordering members changes the integer values but
''' not the XML. The same holds for every enum here, for example ProductReviewRating, where
''' ZeroStars is 0 and FiveStars is 5.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductInventoryStatus")>  _
Public Enum ProductInventoryStatus
    
    '''<remarks/>
    NotAvailable
    
    '''<remarks/>
    Available
    
    '''<remarks/>
    NotSet
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductVolumeDiscountType")>  _
Public Enum ProductVolumeDiscountType
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Percentage
    
    '''<remarks/>
    Amount
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductStatus")>  _
Public Enum ProductStatus
    
    '''<remarks/>
    Active
    
    '''<remarks/>
    Disabled
    
    '''<remarks/>
    NotSet
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Public Enum SpecialProductTypes
    
    '''<remarks/>
    NotSet
    
    '''<remarks/>
    Normal
    
    '''<remarks/>
    GiftCertificate
    
    '''<remarks/>
    ArbitrarilyPricedGiftCertificate
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMAItem_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMAItem_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_GetShippingGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_GetShippingGroupsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_MoveToNextStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_MoveToNextStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_MoveToPreviousStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_MoveToPreviousStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_PaymentSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_PaymentSummaryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_RemoveAllCouponCodesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_RemoveAllCouponCodesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_RemoveCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_RemoveCouponCodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_RemoveItemCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_RemoveItemCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_RemovePackageCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_RemovePackageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_RemovePaymentCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_RemovePaymentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_ReplacementTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_ReserveInventoryForAllItemsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_ReserveInventoryForAllItemsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_UnreserveInventoryForAllItemsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_UnreserveInventoryForAllItemsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_UpdateItemQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_UpdateItemQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_UpdateSubTotalCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_UpdateSubTotalCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_ValidateCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_ValidateCouponCodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMAItem_FindByRMABvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMAItem_FindByRMABvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMAItem_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMAItem_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMAItem_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMAItem_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_FindAll_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_FindAll_WithPagingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_GetRowCountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_ReplacementTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_RMA_Update_WithAdminRequestCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_RMA_Update_WithAdminRequestCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Payment_AvailableGateways_CurrentGatewayCompletedEventHandler(ByVal sender As Object, ByVal e As Payment_AvailableGateways_CurrentGatewayCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Payment_AvailablePayments_EnabledMethodsCompletedEventHandler(ByVal sender As Object, ByVal e As Payment_AvailablePayments_EnabledMethodsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Payment_AvailablePayments_CollectibleMethodsCompletedEventHandler(ByVal sender As Object, ByVal e As Payment_AvailablePayments_CollectibleMethodsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_HasViolationsCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_HasViolationsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudRule_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudRule_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudCheckData_HasViolationsCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudCheckData_HasViolationsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Security_FraudCheckData_FailureSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As Security_FraudCheckData_FailureSummaryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_GetRatesCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_GetRatesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertyGetCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertyGetCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertySetCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertySetCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertyExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertyExistsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertyRemoveCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertyRemoveCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertiesFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertiesFromXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_GetRates_ForGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_GetRates_ForGroupsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingMethod_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingMethod_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_AvailableProviders_FindProviderByIdCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_AvailableProviders_FindProviderByIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindNameCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindNameCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindSupportsTrackingCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindSupportsTrackingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindRequiresStateCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindRequiresStateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindRequiresCityCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindRequiresCityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindRequiredPostalCodeTrackingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_GetTrackingUrlCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_GetTrackingUrlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_ListServiceCodesCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_ListServiceCodesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_GetRatesCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_GetRatesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_GetRates_ForGroupCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_GetRates_ForGroupCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_OptimizeSingleGroupCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_OptimizeSingleGroupCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingProvider_OptimizeGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_OptimizeGroupsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingRate_GetCopyCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingRate_GetCopyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingGroup_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingGroup_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_ShippingGroup_GenerateDimensionsCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingGroup_GenerateDimensionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_FindByOrderIDCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_FindByOrderIDCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_FindDeclaredValueCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_FindDeclaredValueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_ItemsFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_ItemsFromXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_ItemsToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_ItemsToXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_ShipCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_ShipCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Shipping_Package_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_Package_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_TaxClass_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_TaxClass_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_TaxClass_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_TaxClass_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_TaxClass_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_TaxClass_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_TaxClass_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_TaxClass_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_TaxClass_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_TaxClass_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_FindByCriteriaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_CalculateTaxForOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_CalculateTaxForOrderCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_ApplyTaxCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_ApplyTaxCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum SaleTypes
    
    '''<remarks/>
    StoreWide
    
    '''<remarks/>
    SpecificProducts
    
    '''<remarks/>
    SpecificCategories
    
    '''<remarks/>
    ProductType
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ShippingMethodAdjustmentType
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Amount
    
    '''<remarks/>
    Percentage
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ProductSearchCriteriaSortOrder
    
    '''<remarks/>
    Ascending
    
    '''<remarks/>
    Descending
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum RMAStatus
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Unsubmitted
    
    '''<remarks/>
    Pending
    
    '''<remarks/>
    Open
    
    '''<remarks/>
    Closed
    
    '''<remarks/>
    Rejected
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum PricingTypes
    
    '''<remarks/>
    PercentageOffListPrice
    
    '''<remarks/>
    AmountOffListPrice
    
    '''<remarks/>
    PercentageAboveCost
    
    '''<remarks/>
    AmountAboveCost
    
    '''<remarks/>
    PercentageOffSitePrice
    
    '''<remarks/>
    AmountOffSitePrice
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="SpecialProductTypes", Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum SpecialProductTypes1
    
    '''<remarks/>
    NotSet
    
    '''<remarks/>
    Normal
    
    '''<remarks/>
    GiftCertificate
    
    '''<remarks/>
    ArbitrarilyPricedGiftCertificate
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ProductSearchCriteriaSortBy
    
    '''<remarks/>
    ProductName
    
    '''<remarks/>
    ManufacturerName
    
    '''<remarks/>
    CreationDate
    
    '''<remarks/>
    SitePrice
    
    '''<remarks/>
    Vendor
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductPropertyType")>  _
Public Enum ProductPropertyType
    
    '''<remarks/>
    None
    
    '''<remarks/>
    TextField
    
    '''<remarks/>
    MultipleChoiceField
    
    '''<remarks/>
    CurrencyField
    
    '''<remarks/>
    DateField
    
    '''<remarks/>
    HyperLink
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ProductReviewRating
    
    '''<remarks/>
    ZeroStars
    
    '''<remarks/>
    OneStar
    
    '''<remarks/>
    TwoStars
    
    '''<remarks/>
    ThreeStars
    
    '''<remarks/>
    FourStars
    
    '''<remarks/>
    FiveStars
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProductReviewRating", Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Public Enum ProductReviewRating1
    
    '''<remarks/>
    ZeroStars
    
    '''<remarks/>
    OneStar
    
    '''<remarks/>
    TwoStars
    
    '''<remarks/>
    ThreeStars
    
    '''<remarks/>
    FourStars
    
    '''<remarks/>
    FiveStars
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProductInventoryMode", Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ProductInventoryMode1
    
    '''<remarks/>
    NotSet
    
    '''<remarks/>
    RemoveFromStore
    
    '''<remarks/>
    LeaveOnStore
    
    '''<remarks/>
    OutOfStockAllowOrders
    
    '''<remarks/>
    OutOfStockDisallowOrders
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Public Enum ProductInventoryMode
    
    '''<remarks/>
    NotSet
    
    '''<remarks/>
    RemoveFromStore
    
    '''<remarks/>
    LeaveOnStore
    
    '''<remarks/>
    OutOfStockAllowOrders
    
    '''<remarks/>
    OutOfStockDisallowOrders
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Shipping/ShippingMode")>  _
Public Enum ShippingMode
    
    '''<remarks/>
    None
    
    '''<remarks/>
    ShipFromSite
    
    '''<remarks/>
    ShipFromVendor
    
    '''<remarks/>
    ShipFromManufacturer
End Enum
