Imports System.ComponentModel
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Threading
#Region "Web Services"

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Each field of this kind holds a System.Threading.SendOrPostCallback, a delegate that
    ''' takes one Object argument and returns nothing. None of these fields has an initializer,
    ''' so each one starts as Nothing. Code that invokes one must assign it first or check it
    ''' for Nothing. Because WebServices3 is Partial, these Private fields are visible in every
    ''' part of the class. A name declared here cannot be declared again in any other part.
    ''' </summary>
    Private Payment_AvailablePayments_CollectibleMethodsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' The order of these fields has no effect. None has an initializer or an attribute, so
    ''' moving or regrouping the declarations changes nothing at run time.
    ''' </summary>
    Private Security_FraudCheckData_HasViolationsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Security_FraudCheckData_ holds two callback fields, HasViolations and FailureSummary. Every
    ''' field here is an instance field, so each WebServices3 object keeps its own set. Storing a
    ''' callback on one client object leaves the same-named field on every other client object at
    ''' Nothing.
    ''' </summary>
    Private Security_FraudCheckData_FailureSummaryOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Security_FraudRule_ has six callback fields. Its HasViolations field can sit beside the
    ''' Security_FraudCheckData_ one only because the middle segment differs. A field name, unlike a
    ''' method name, cannot be reused with another signature, so distinct spelling is the only thing
    ''' that separates two fields.
    ''' </summary>
    Private Security_FraudRule_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Security_FraudRule_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Security_FraudRule_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Security_FraudRule_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Security_FraudRule_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Security_FraudRule_HasViolationsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_AvailableProviders_ has one callback field. SendOrPostCallback is the delegate type
    ''' that SynchronizationContext.Post and SynchronizationContext.Send accept, so a value stored
    ''' here can be passed to either one. Post queues the call and returns at once; Send runs it
    ''' before returning.
    ''' </summary>
    Private Shipping_AvailableProviders_FindProviderByIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_Package_ has nine callback fields. A delegate keeps a reference to its target
    ''' object. While one of these fields refers to a delegate built on some object's method, that
    ''' object stays reachable for as long as this WebServices3 instance does.
    ''' </summary>
    Private Shipping_Package_ItemsToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_ItemsFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_ShipOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_FindDeclaredValueOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_FindByOrderIDOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_Package_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_ShippingGroup_ has two callback fields. A write to a reference field such as these
    ''' is atomic in .NET, so a reader on another thread sees either the old delegate or the new one
    ''' and never a mix of the two. The write alone gives no ordering relative to writes to other
    ''' fields.
    ''' </summary>
    Private Shipping_ShippingGroup_GenerateDimensionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingGroup_CloneOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_ShippingMethod_ has thirteen callback fields. GetRates and GetRates_ForGroups
    ''' differ only by the suffix, and that suffix is what lets both exist. Six of the thirteen end
    ''' in a CustomProperty or CustomProperties form: Exists, Set, Get, Remove, ToXml and FromXml.
    ''' The same set of six endings recurs in three more groups further down.
    ''' </summary>
    Private Shipping_ShippingMethod_GetRatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_GetRates_ForGroupsOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertyExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertySetOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertyGetOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertyRemoveOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_ShippingProvider_ has thirteen callback fields, three of which begin with GetRates.
    ''' None of these fields is ReadOnly, so any member of WebServices3 may assign or replace them
    ''' at any time, not only in an initializer or a constructor.
    ''' </summary>
    Private Shipping_ShippingProvider_GetRatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_GetRates_ForGroupOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_GetTrackingUrlOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_ListServiceCodesOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_OptimizeGroupsOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_OptimizeSingleGroupOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindNameOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindSupportsTrackingOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindRequiredPostalCodeTrackingOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindRequiresCityOperationCompleted As System.Threading.SendOrPostCallback

    Private Shipping_ShippingProvider_FindRequiresStateOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Shipping_ShippingRate_GetCopy is the only callback field in its group. Its event,
    ''' Shipping_ShippingRate_GetCopyCompleted, is the first event this class declares. A field and
    ''' an event are separate members, so assigning this field neither attaches nor removes any
    ''' event handler.
    ''' </summary>
    Private Shipping_ShippingRate_GetCopyOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Taxes_Tax_ has nine callback fields, and nine Taxes_Tax_ events carry the same operation
    ''' names. Delegate.Equals treats two SendOrPostCallback values built from the same method and
    ''' the same target as equal, even when they are two distinct delegate objects.
    ''' </summary>
    Private Taxes_Tax_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_ApplyTaxOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_TaxAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_Tax_CalculateTaxForOrderOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Taxes_TaxClass_ has five callback fields and five matching events. Worked size: in a 64-bit
    ''' process each field is an 8-byte reference in every WebServices3 instance, so these five add
    ''' 40 bytes per instance. The five event backing fields add another 40. In a 32-bit process
    ''' both figures halve to 20.
    ''' </summary>
    Private Taxes_TaxClass_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_TaxClass_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_TaxClass_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_TaxClass_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Taxes_TaxClass_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_Conversions_ has five callback fields and five matching events. Visual Basic lets
    ''' code call a stored SendOrPostCallback with call syntax on the field itself, as in
    ''' field(state). That is the same as field.Invoke(state) and runs the target method
    ''' synchronously on the current thread.
    ''' </summary>
    Private Utilities_Conversions_InchesToCentimetersOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Conversions_CentimetersToInchesOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Conversions_PoundsToKilogramsOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Conversions_KilogramsToPoundsOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Conversions_DecimalPoundsToOuncesOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_CreditCardValidator_ has two callback fields. SendOrPostCallback takes exactly one
    ''' Object argument. Everything a stored callback needs must therefore arrive packed into that
    ''' one object, or be reachable through the delegate's target.
    ''' </summary>
    Private Utilities_CreditCardValidator_CleanCardNumberOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_CreditCardValidator_ValidateCardOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_DateHelpers_ has two callback fields, and Utilities_DateRange_ below has one.
    ''' SendOrPostCallback returns nothing, so a callback stored here can pass results back only
    ''' through side effects. It can, for example, set state on its target object or on the object
    ''' it was given.
    ''' </summary>
    Private Utilities_DateHelpers_MonthToStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_DateHelpers_BVShortDateOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_DateRange_CalculateDatesFromTypeOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_EnumToString_ has three callback fields. [Delegate].Combine can join several
    ''' SendOrPostCallback values into one multicast value that still fits in a single field.
    ''' Invoking that value runs each method in the order combined, and an exception from one of
    ''' them stops the methods after it.
    ''' </summary>
    Private Utilities_EnumToString_OrderShippingStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_EnumToString_OrderPaymentStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_EnumToString_ProductInventoryStatusOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_ImageHelper_ has six callback fields. A SendOrPostCallback posted through the
    ''' default SynchronizationContext runs later on a thread-pool thread. The method it reaches
    ''' therefore cannot assume it runs on the thread that posted it.
    ''' </summary>
    Private Utilities_ImageHelper_SafeImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_ImageHelper_GetValidImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_ImageHelper_GetImageInformationOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_ImageHelper_CompressJpegOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_ImageHelper_ResizeImageOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_MailServices_ and Utilities_MimeTypes_ have one callback field each.
    ''' SynchronizationContext.Send with the default context runs the delegate on the calling thread
    ''' before returning. Any exception the delegate throws reaches the caller of Send.
    ''' </summary>
    Private Utilities_MailServices_SendMailOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_MimeTypes_FindTypeForExtensionOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_Money_ has seven callback fields and seven matching events. A field that is not
    ''' Nothing shows only that a delegate has been stored. Nothing in the field records whether
    ''' that delegate has already run, is running, or will ever run.
    ''' </summary>
    Private Utilities_Money_ApplyDiscountPercentOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_ApplyIncreasedPercentOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_GetDiscountAmountByPercentOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_GetDiscountAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_ApplyDiscountAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_ApplyIncreasedAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Money_FormatMonetaryAmountForDisplayOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_PasswordGenerator_ has one callback field. Delegate objects are immutable, so the
    ''' only way to change what a field calls is to store a different delegate in it. No call on the
    ''' stored delegate can redirect it in place.
    ''' </summary>
    Private Utilities_PasswordGenerator_GeneratePasswordOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_RandomNumbers_ has three callback fields. RandomInteger and RandomInteger_WithSeed
    ''' are kept apart only by the suffix. Dropping the suffix from the second name would give a
    ''' duplicate-declaration error, because fields cannot be overloaded.
    ''' </summary>
    Private Utilities_RandomNumbers_RandomIntegerOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_Serialization_ has two callback fields. These fields are Private, so renaming one
    ''' affects only code inside WebServices3. Renaming the matching Public event instead changes
    ''' the class's public surface for every subscriber.
    ''' </summary>
    Private Utilities_Serialization_SerializeToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Serialization_DeserializeFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_TextUtilities_ has four callback fields and four matching events. Private access
    ''' in Visual Basic extends to types nested inside WebServices3. Such a nested type could read
    ''' or set these fields through a reference to a WebServices3 object.
    ''' </summary>
    Private Utilities_TextUtilities_PadStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_TextUtilities_PadStringLeftOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_TextUtilities_GetStringRepresentationOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_TextUtilities_TrimToLengthOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_Translators_ has one callback field. System.Threading is imported above, so the
    ''' compiler does not need the full System.Threading qualification on each declaration. Writing
    ''' it out changes nothing at run time.
    ''' </summary>
    Private Utilities_Translators_DataTableToArrayOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_UrlRewriter_ has two callback fields. The Object parameter of SendOrPostCallback
    ''' accepts Nothing. Whether the method behind a stored delegate copes with Nothing depends
    ''' entirely on that method.
    ''' </summary>
    Private Utilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' WebAppSettings_ has seventeen callback fields and seventeen matching events.
    ''' SendOrPostCallback passes its argument as Object, so the method it reaches has to cast that
    ''' argument back to a concrete type. A wrong cast fails only at run time, with an
    ''' InvalidCastException.
    ''' </summary>
    Private WebAppSettings_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetBooleanSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetDecimalSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetEncryptedStringSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetIntegerSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetLongSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_GetStringSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_LoadOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateStringSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateDecimalSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateIntegerSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateLongSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateBooleanSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_UpdateEncryptedStringSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_ConnectionStringOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_BvcProductNameOperationCompleted As System.Threading.SendOrPostCallback

    Private WebAppSettings_BvcVersionNumberOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Datalayer_ComponentSettingsManager_ has twenty-one callback fields starting here and four
    ''' more further down, twenty-five in all, matched by twenty-five events. Variants such as
    ''' SaveSetting_ByValues and the three _WithDefault forms each need a separate field, because
    ''' one field name cannot carry two declarations.
    ''' </summary>
    Private Datalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SaveSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetSettingListOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_FindSettingListItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_InsertSettingListItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_DeleteSettingListOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_UpdateSettingListItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_DeleteSettingListItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_MoveSettingListItemUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Marketing_Offer_ has seven callback fields and seven matching events. The Is operator
    ''' compares delegate references. Testing a field with Is against a newly built delegate
    ''' therefore gives False, even when Delegate.Equals would report the two delegates as equal.
    ''' </summary>
    Private Marketing_Offer_FindByCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_GetOfferTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_GetAllOffersOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Offer_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Marketing_Sale_ has twenty-one callback fields and twenty-one matching events. Worked count:
    ''' the five name starts Add, Remove, Clear, GetAll and IsApplicableTo each pair with a Product,
    ''' Category and ProductType ending, which gives five times three, fifteen. GetAllValidSales,
    ''' GetAllSales, Insert, Delete, Update and FindByBvin make up the other six.
    ''' </summary>
    Private Marketing_Sale_GetAllValidSalesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_GetAllSalesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_AddProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_AddCategoryOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_AddProductTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_RemoveProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_RemoveCategoryOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_RemoveProductTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_ClearProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_ClearCategoriesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_ClearProductTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_GetAllProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_GetAllCategoriesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_GetAllProductTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_IsApplicableToProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_IsApplicableToCategoryOperationCompleted As System.Threading.SendOrPostCallback

    Private Marketing_Sale_IsApplicableToProductTypeOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Membership_Role_ has twenty-six callback fields and twenty-six matching events. Worked count
    ''' for the permission names that end in ToRole, ToRoles, FromRole or FromRoles: Add or Remove,
    ''' times Permission or Permissions, times Role or Roles, gives two times two times two, eight
    ''' fields. These names differ by a single letter s, which is enough to keep them distinct.
    ''' </summary>
    Private Membership_Role_AddPermissionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddPermissionToRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemovePermissionFromRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindNotInUserIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemoveUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindUsersInRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_FindUsersNotInRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddUserToRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddUsersToRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddUsersToRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemoveUserFromRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemoveUsersFromRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemoveUsersFromRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddPermissionsToRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddPermissionToRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_AddPermissionsToRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemovePermissionsFromRoleOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemovePermissionFromRolesOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_Role_RemovePermissionsFromRolesOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Membership_RolePermission_ has eight callback fields and eight matching events. Code can
    ''' copy a field into a local variable, test the local for Nothing and then invoke the local.
    ''' Done that way, a reassignment of the field on another thread between the test and the call
    ''' cannot cause a NullReferenceException.
    ''' </summary>
    Private Membership_RolePermission_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_FindByRoleIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_FindNotInRoleIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_RolePermission_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Membership_UserAccount_ has twenty-six callback fields and twenty-six matching events. Three
    ''' pairs of names differ only by a suffix: Insert and Insert_WithStatus, Update and
    ''' Update_WithStatus, and FindAllWithFilter and FindAllWithFilter_WithPaging. Each name in a
    ''' pair is a separate field that can hold its own delegate.
    ''' </summary>
    Private Membership_UserAccount_AddAddressCollectionOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_CheckLockOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_UnlockOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_LockOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_Insert_WithStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_Update_WithStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindByUserNameOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindByEmailOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindAllWithFilter_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_FindAllWithFilterOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_CheckIfNewAddressAndAddOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_EncryptPasswordOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_DecryptPasswordOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_ChangePasswordOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_ValidateUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_DoPasswordsMatchOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_DoesUserHavePermissionOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_DoesUserHaveAllPermissionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserAccount_GeneratePasswordOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Membership_UserQuestion_ has five callback fields. AddressOf can build a SendOrPostCallback
    ''' from any Sub that takes one Object parameter. Visual Basic's relaxed delegate conversion
    ''' also accepts a Sub with no parameters at all, and in that case the argument is dropped.
    ''' </summary>
    Private Membership_UserQuestion_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserQuestion_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserQuestion_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserQuestion_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Membership_UserQuestion_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Metrics_EventLog_ has six callback fields and six matching events. A Sub lambda stored in
    ''' one of these fields captures the local variables it uses. Those variables then stay alive
    ''' for as long as the field refers to the delegate.
    ''' </summary>
    Private Metrics_EventLog_LogEventOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_EventLog_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_EventLog_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_EventLog_DeleteAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_EventLog_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_EventLog_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Metrics_SearchQuery_ has nine callback fields and nine matching events. Delegate types
    ''' cannot be converted into one another even when their signatures match. A value of some other
    ''' one-Object-argument delegate type cannot be cast to SendOrPostCallback; it has to be
    ''' wrapped, for example with AddressOf other.Invoke.
    ''' </summary>
    Private Metrics_SearchQuery_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_FindByQueryPhaseOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_DeleteAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_FindByShopperIDOperationCompleted As System.Threading.SendOrPostCallback

    Private Metrics_SearchQuery_FindQueryCountReportOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_LineItem_ has thirteen callback fields and thirteen matching events. Six of them use
    ''' the CustomProperty and CustomProperties endings also found under Shipping_ShippingMethod_,
    ''' Orders_Order_ and Orders_OrderPayment_. Worked count: four groups times six endings gives
    ''' twenty-four fields whose names differ only in the middle segment.
    ''' </summary>
    Private Orders_LineItem_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_FindByOrderIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertyExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertySetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertyGetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertyRemoveOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertiesToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItem_CustomPropertiesFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_LineItemInput_ has four callback fields and four matching events. [Delegate].Remove,
    ''' applied to a field that holds a single delegate and given an equal delegate, returns
    ''' Nothing. Storing that result puts the field back in its starting state.
    ''' </summary>
    Private Orders_LineItemInput_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItemInput_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItemInput_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_LineItemInput_FindByLineItemIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_Order_ is the largest group, with fifty-six callback fields and fifty-six matching
    ''' events. Worked size: in a 64-bit process the fifty-six fields alone take 448 bytes of every
    ''' WebServices3 instance, and the event backing fields take the same again.
    ''' </summary>
    Private Orders_Order_AddItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddItem_ByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_RemoveItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_UpdateItemQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AssociatedProductForItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_UpdateSubTotalOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddNoteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddPaymentOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_RemovePaymentOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_ValidateCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CouponCodeExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_GetShippingGroupsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_RemoveCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_RemoveAllCouponCodesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FullOrderStatusDescriptionOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_GetLineItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindAvailableShippingRatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_ApplyShippingRateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_PaymentSummaryOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_EvaluatePaymentStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_EvaluateShippingStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CleanupCartsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_MoveToNextStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_MoveToPreviousStatusOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CopyItemsToOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_GetGiftCertificatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddPackageOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_AddPackagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_RemovePackageOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindPackagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindSuggestedPackagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindShippedPackagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_ClearSuggestedPackagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_ReserveInventoryForAllItemsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_UnreserveInventoryForAllItemsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_DeleteWithInventoryReturnOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByCriteria_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindMaxOrderNumberOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindUserTotalsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_FindByRangeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertyExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertySetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertyGetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertyRemoveOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertiesToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_Order_CustomPropertiesFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_OrderCoupon_ has nine callback fields and nine matching events. GetInvocationList on
    ''' a stored delegate returns its parts in the order they will run. For a single, uncombined
    ''' delegate it returns an array of one.
    ''' </summary>
    Private Orders_OrderCoupon_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_FindByOrderBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_DeleteByCouponCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_DeleteByOrderBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_GetUseTimesByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderCoupon_GetUseTimesForStoreOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_OrderNote_ has five callback fields and five matching events. The Method and Target
    ''' properties of a stored delegate show which method it will call and on which object. Target
    ''' is Nothing when the method is Shared.
    ''' </summary>
    Private Orders_OrderNote_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNote_FindByOrderIDOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNote_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNote_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNote_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_OrderNumberGenerator_ has four callback fields; SaveSeed and SaveSeed_WithValue are
    ''' separated only by the suffix. DynamicInvoke can call a stored delegate with an argument
    ''' array. Any exception the target throws then arrives wrapped in a TargetInvocationException
    ''' instead of as itself.
    ''' </summary>
    Private Orders_OrderNumberGenerator_GenerateNewOrderNumberOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNumberGenerator_LoadSeedOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNumberGenerator_SaveSeedOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderNumberGenerator_SaveSeed_WithValueOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_OrderPayment_ has thirteen callback fields and thirteen matching events, six of them
    ''' in the CustomProperty set. Field names live in metadata, not in each object, so a long name
    ''' such as FindByThirdPartyTransactionId adds nothing to an instance's size.
    ''' </summary>
    Private Orders_OrderPayment_FindMethodOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_FindByOrderIDOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_FindByThirdPartyTransactionIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertyExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertySetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertyGetOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertyRemoveOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertiesToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderPayment_CustomPropertiesFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_OrderStatusCode_ has eight callback fields and eight matching events. A delegate can
    ''' run on a thread-pool thread, as it does after a Post on the default context. An unhandled
    ''' exception it throws there is not caught by the code that posted it, and it ends the process.
    ''' </summary>
    Private Orders_OrderStatusCode_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_OrderStatusCode_UpdateSortOrderOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_RMA_ has eight callback fields, including FindAll and FindAll_WithPaging, and eight
    ''' matching events. Reflection with the NonPublic and Instance binding flags lists these
    ''' Private fields by name. Code that looks them up that way must use the exact spelling shown.
    ''' </summary>
    Private Orders_RMA_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_Update_WithAdminRequestOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_FindAll_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMA_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Orders_RMAItem_ has four callback fields and four matching events. Under
    ''' WindowsFormsSynchronizationContext, Post runs a SendOrPostCallback on the UI thread that
    ''' owns the context, not on the thread that called Post.
    ''' </summary>
    Private Orders_RMAItem_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMAItem_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMAItem_FindByRMABvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Orders_RMAItem_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Payment_AvailableGateways_ and Payment_AvailablePayments_ have one callback field each here;
    ''' the other Payment_AvailablePayments_ field is declared first in the class.
    ''' AsyncOperation.PostOperationCompleted, from System.ComponentModel, takes a
    ''' SendOrPostCallback. It runs that callback through the SynchronizationContext captured when
    ''' the operation was created.
    ''' </summary>
    Private Payment_AvailableGateways_CurrentGatewayOperationCompleted As System.Threading.SendOrPostCallback

    Private Payment_AvailablePayments_EnabledMethodsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductUpSell_ has two callback fields here and three more at the end of the field
    ''' list, five in all, each with a matching event. AsyncOperationManager.CreateOperation
    ''' captures the SynchronizationContext that is current on the calling thread. That context
    ''' decides where callbacks posted through the operation will run.
    ''' </summary>
    Private Catalog_ProductUpSell_Insert_MultipleOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductUpSell_DeleteByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductVolumeDiscount_ has six callback fields and six matching events.
    ''' SoapHttpClientProtocol.InvokeAsync takes a SendOrPostCallback as its completion argument, so
    ''' the type declared for these fields is the type that base-class method expects.
    ''' </summary>
    Private Catalog_ProductVolumeDiscount_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductVolumeDiscount_FindByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductVolumeDiscount_FindByQtyAndProductIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductVolumeDiscount_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductVolumeDiscount_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductVolumeDiscount_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_WishList_ has four callback fields; AddItemToList and AddItemToList_ByAccount differ
    ''' only by the suffix. Assigning Nothing to a field drops the delegate, and with it the field's
    ''' hold on that delegate's target object.
    ''' </summary>
    Private Catalog_WishList_AddItemToListOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_WishList_AddItemToList_ByAccountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_WishList_RemoveItemFromListOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_WishList_FindByUserBvinOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_Address_ has sixteen callback fields and sixteen matching events. The field whose
    ''' name contains Equals is an ordinary field with its own full name, so it hides no Equals
    ''' member of the base classes.
    ''' </summary>
    Private Contacts_Address_IsValidOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_IsEmptyOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_ToHtmlStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_WriteAddressListToXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_WriteAddressListToXmlStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_ReadAddressesFromXmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_ToXmlStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_FromXmlStringOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_EqualsOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_IsEqualToOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_CopyToOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Address_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_Affiliate_ has fourteen callback fields and fourteen matching events. Thirteen of
    ''' the fourteen endings also appear in Contacts_Manufacturer_ and Contacts_Vendor_.
    ''' FindByReferralId appears only here, while those two groups use ReplacementTags in its place.
    ''' </summary>
    Private Contacts_Affiliate_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindByReferralIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindAllWithFilter_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindAllWithFilterOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_AddUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_RemoveUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindNotAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Affiliate_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_AffiliateQuestion_ has five callback fields. The same five endings, FindByBvin,
    ''' FindAll, Insert, Update and Delete, also make up Contacts_ContactUsQuestion_ and
    ''' Membership_UserQuestion_. That gives three groups of five with identical last segments.
    ''' </summary>
    Private Contacts_AffiliateQuestion_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_AffiliateQuestion_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_AffiliateQuestion_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_AffiliateQuestion_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_AffiliateQuestion_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_AffiliateReferral_ has two callback fields. Every instance carries one reference
    ''' slot per field whether or not the field is ever assigned, so an operation that is rarely
    ''' used still costs its slot in every object.
    ''' </summary>
    Private Contacts_AffiliateReferral_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_AffiliateReferral_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_ContactUsQuestion_ has five callback fields and five matching events. Setting a
    ''' field to Nothing does not stop an invocation already under way, because that invocation
    ''' holds its own reference to the delegate.
    ''' </summary>
    Private Contacts_ContactUsQuestion_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_ContactUsQuestion_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_ContactUsQuestion_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_ContactUsQuestion_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_ContactUsQuestion_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_DropShipNotification_ has four callback fields and four matching events. A delegate
    ''' has no thread affinity of its own, so one stored by one thread may be invoked on any other.
    ''' Only the code it reaches can impose thread rules.
    ''' </summary>
    Private Contacts_DropShipNotification_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_DropShipNotification_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_DropShipNotification_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_DropShipNotification_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_MailingList_ has eleven callback fields and eleven matching events.
    ''' SendOrPostCallback, like every delegate type, is sealed. No subclass can add state to a
    ''' stored callback, so any state must live in its target or in its argument.
    ''' </summary>
    Private Contacts_MailingList_AddMembersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_SendToListOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_FindAllPublicOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_CheckMembershipOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_ExportToCommaDelimitedOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingList_ImportFromCommaDelimitedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_MailingListMember_ has seven callback fields and seven matching events. The
    ''' ReplacementTags ending closes the operation name in eleven groups of this class:
    ''' MailingListMember, Manufacturer, Vendor, UserAccount, LineItem, Order, RMA, EmailTemplate,
    ''' PrintTemplate, GiftCertificate and InternalProduct.
    ''' </summary>
    Private Contacts_MailingListMember_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_FindByListIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_MailingListMember_DeleteByEmailOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_Manufacturer_ has fourteen callback fields and fourteen matching events. Its
    ''' endings are the thirteen shared with Contacts_Affiliate_ plus ReplacementTags, which is
    ''' declared last in the group.
    ''' </summary>
    Private Contacts_Manufacturer_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindAllWithFilterOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindAllWithFilter_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_AddUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_RemoveUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindNotAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Manufacturer_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_PriceGroup_ has five callback fields and five matching events. The group uses only
    ''' FindByBvin, FindAll, Insert, Update and Delete, the five endings that also appear in several
    ''' other small groups.
    ''' </summary>
    Private Contacts_PriceGroup_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_PriceGroup_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_PriceGroup_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_PriceGroup_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_PriceGroup_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Contacts_Vendor_ has fourteen callback fields and fourteen matching events. Its fourteen
    ''' endings are the same as those of Contacts_Manufacturer_, in the same order, so the two
    ''' groups differ only in the middle segment of each name.
    ''' </summary>
    Private Contacts_Vendor_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindAllWithFilterOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindAllWithFilter_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_AddUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_RemoveUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindNotAssociatedUsersOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_FindByUserIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Contacts_Vendor_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_ComponentSetting_ has six callback fields and six matching events. The middle
    ''' segments ComponentSetting and ComponentSettingsManager differ, so these names never collide
    ''' with the Datalayer_ComponentSettingsManager_ fields, even where the last segments look
    ''' alike.
    ''' </summary>
    Private Content_ComponentSetting_FindAllByComponentIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSetting_FindSettingOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSetting_SaveOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSetting_DeleteByComponentIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSetting_CopyToOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSetting_CloneOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_ComponentSettingListItem_ has twelve callback fields and twelve matching events.
    ''' MoveUp and MoveDown appear here and in six other groups: ContentBlock, PolicyBlock,
    ''' OrderStatusCode, Category, ProductPropertyChoice and WorkFlowStep. Seven groups times two
    ''' gives fourteen fields with those endings.
    ''' </summary>
    Private Content_ComponentSettingListItem_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_FindByListNameOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_FindByComponentIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_UpdateSortOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_DeleteSettingListOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ComponentSettingListItem_CopyToOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_ContentBlock_ has ten callback fields and ten matching events. MoveToColumn and
    ''' CopyToColumn differ in only their first word, and each is a separate field that holds its
    ''' own delegate.
    ''' </summary>
    Private Content_ContentBlock_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_FindByColumnIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_UpdateSortOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_MoveToColumnOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentBlock_CopyToColumnOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_ContentColumn_ has nine callback fields and nine matching events. FindByDisplayName
    ''' and FindByBvin both start with FindBy, so a rename or search that matches on that prefix
    ''' reaches both fields.
    ''' </summary>
    Private Content_ContentColumn_AddBlocksOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_FindByDisplayNameOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_CopyAllBlocksToOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ContentColumn_CloneOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_Country_ has eight callback fields and eight matching events. Country and County,
    ''' the next group, differ by the single letter r. That letter alone keeps names such as
    ''' Content_Country_FindByBvinOperationCompleted and Content_County_FindByBvinOperationCompleted
    ''' apart.
    ''' </summary>
    Private Content_Country_AddRegionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_FindActiveOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Country_FindByISOCodeOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_County_ has five callback fields and five matching events. Content_Region_ has
    ''' AddCounties and Content_Country_ has AddRegions, but each is a field of its own group and
    ''' shares nothing with this one.
    ''' </summary>
    Private Content_County_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_County_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_County_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_County_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_County_FindByRegionOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_CustomPage_ has five callback fields and five matching events. Like the other
    ''' five-field groups, it uses only FindByBvin, Insert, Update, Delete and FindAll.
    ''' </summary>
    Private Content_CustomPage_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomPage_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomPage_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomPage_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomPage_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_CustomUrl_ has eleven callback fields and eleven matching events. FindAll,
    ''' FindAll_WithPaging and FindAllPublic all start with FindAll. Each is a distinct field, and
    ''' FindAll_WithPaging sits beside GetRowCount as it does in two other groups.
    ''' </summary>
    Private Content_CustomUrl_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindByRequestedUrlOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindByRedirectToUrlOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindBySystemDataOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindAll_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_CustomUrl_FindAllPublicOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_EmailTemplate_ has twenty-two callback fields and twenty-two matching events. Worked
    ''' count: ReplacedSubject and ReplacedBody each come in a plain form and seven _With forms,
    ''' which gives eight each and sixteen together. ReplacementTags and the five FindByBvin,
    ''' Insert, Update, Delete and FindAll fields bring the total to twenty-two.
    ''' </summary>
    Private Content_EmailTemplate_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubjectOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithVendorOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithMailingListMemberOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithRmaOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedSubject_WithGiftCertificateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBodyOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithVendorOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithUserOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithMailingListMemberOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithRmaOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_ReplacedBody_WithGiftCertificateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_EmailTemplate_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_EmailTemplateTag_ has one callback field. EmailTemplateTag and EmailTemplate are
    ''' different middle segments, so this field is not counted among the twenty-two
    ''' Content_EmailTemplate_ fields.
    ''' </summary>
    Private Content_EmailTemplateTag_ReplaceTagsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_ModuleController_ has sixteen callback fields and sixteen matching events, and every
    ''' one of the sixteen operation names begins with Find.
    ''' </summary>
    Private Content_ModuleController_FindCategoryTemplatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindCategoryTemplateEditorsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindContentBlocksOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindReportsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindProductTemplatesOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindThemesOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindProductTaskEditorOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindOrderTaskEditorOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindOffersOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindCategoryTemplatePreviewImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindProductTemplatePreviewImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindThemePreviewImageOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindProductChoicesOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindProductInputsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindCheckoutsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_ModuleController_FindEditorsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_Policy_ has five callback fields and five matching events. Content_PolicyBlock_,
    ''' which follows, is a separate group with a longer middle segment, so none of its names clash
    ''' with these.
    ''' </summary>
    Private Content_Policy_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Policy_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Policy_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Policy_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Policy_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_PolicyBlock_ has eight callback fields and eight matching events. UpdateSortOrder
    ''' also appears in Content_ContentBlock_, Content_ComponentSettingListItem_ and
    ''' Orders_OrderStatusCode_. Each of those is a separate field under a different prefix.
    ''' </summary>
    Private Content_PolicyBlock_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_FindByPolicyIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_UpdateSortOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PolicyBlock_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_PrintTemplate_ has seven callback fields and seven matching events. ReplacementTags
    ''' and ReplacedTemplate share only their first letters, and each holds its own delegate.
    ''' </summary>
    Private Content_PrintTemplate_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_ReplacedTemplateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_PrintTemplate_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_Region_ has six callback fields and six matching events. FindByCountry here and
    ''' FindByRegion under Content_County_ follow the same naming shape, but they are unrelated
    ''' fields in different groups.
    ''' </summary>
    Private Content_Region_AddCountiesOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Region_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Region_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Region_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Region_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_Region_FindByCountryOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Content_SiteTerms_ has four callback fields and four matching events: GetTerm,
    ''' CreateNewTerm, UpdateTerm and DeleteTerm. All four end in Term.
    ''' </summary>
    Private Content_SiteTerms_GetTermOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_SiteTerms_CreateNewTermOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_SiteTerms_UpdateTermOperationCompleted As System.Threading.SendOrPostCallback

    Private Content_SiteTerms_DeleteTermOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Utilities_Cryptography_ has seven callback fields and seven matching events. These names
    ''' have four segments instead of three. Worked count: Base64 contributes two, MD5Encryption two
    ''' and TripleDesEncryption three, for seven.
    ''' </summary>
    Private Utilities_Cryptography_Base64_ConvertToBase64OperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_Base64_ConvertFromBase64OperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_MD5Encryption_EncodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' These Datalayer_ComponentSettingsManager fields sit apart from the rest of their group.
    ''' Since declaration order has no effect, they behave exactly as if they were declared next
    ''' to the others.
    ''' </summary>
    Private Datalayer_ComponentSettingsManager_GetSettingOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' With GetSetting above, these are the four Datalayer_ComponentSettingsManager_ fields
    ''' declared apart from the main run of twenty-one. Their four events are likewise declared
    ''' apart. GetSetting and GetSetting_WithDefault differ only by the suffix.
    ''' </summary>
    Private Datalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_SettingExistsOperationCompleted As System.Threading.SendOrPostCallback

    Private Datalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Each field name is the operation name followed by "OperationCompleted". Visual Basic
    ''' compares identifiers without regard to case. A new operation whose name differs from an
    ''' existing one only in letter case would therefore cause a duplicate-name compile error
    ''' here.
    ''' </summary>
    Private LoginOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' BusinessRules_AvailableProcessors_ has three callback fields and three matching events. The
    ''' fields carry no attributes, so nothing marks them for serialization, designer display or
    ''' COM; they only hold delegate references.
    ''' </summary>
    Private BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' BusinessRules_Workflow_ has ten callback fields and ten matching events. Run, RunByBvin and
    ''' RunByName are three separate fields, not one field used three ways. Each can hold a delegate
    ''' while the others are Nothing.
    ''' </summary>
    Private BusinessRules_Workflow_RunOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_RunByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_RunByNameOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_FindByWorkflowTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_FindByNameOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_Workflow_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' WorkFlowStep and Workflow differ by more than case, so these fields sit beside the
    ''' BusinessRules_Workflow_ fields without conflict. A name spelled BusinessRules_WorkFlow_
    ''' with the same ending as one above would clash, because Visual Basic ignores case.
    ''' </summary>
    Private BusinessRules_WorkFlowStep_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Together with MoveUp above, BusinessRules_WorkFlowStep_ has seven callback fields, matched
    ''' by seven events. FindByWorkFlowId is the only name in the group that goes beyond the CRUD
    ''' and move endings.
    ''' </summary>
    Private BusinessRules_WorkFlowStep_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_WorkFlowStep_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_WorkFlowStep_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_WorkFlowStep_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted As System.Threading.SendOrPostCallback

    Private BusinessRules_WorkFlowStep_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_Category_ has twenty-eight callback fields and twenty-eight matching events. Four
    ''' pairs are separated by a suffix only: FindChildren and its _WithPaging form, FindAllProducts
    ''' and its _WithPaging form, GetRowCount and GetRowCount_WithInactiveOption, and
    ''' RegenerateDynamicCategories and its _WithState form.
    ''' </summary>
    Private Catalog_Category_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_DeleteAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_DeleteAllAssociatedProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindChildrenOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindChildren_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindNeighborsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindMenuCategoriesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_AddProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_RemoveProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_RemoveProductFromAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindByTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_MoveProductUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_MoveProductDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindParentsToRootOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_ListFullTreeWithIndentsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindAllProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_FindAllProducts_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_GetRowCount_WithInactiveOptionOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_RegenerateDynamicCategories_WithStateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_RegenerateDynamicCategoriesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Category_CategoryNameExistsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_GiftCertificate_ has twelve callback fields and twelve matching events.
    ''' FindAll_WithPaging paired with GetRowCount appears in three groups: here, under Orders_RMA_
    ''' and under Content_CustomUrl_.
    ''' </summary>
    Private Catalog_GiftCertificate_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_FindByCertificateCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_FindByLineItemOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_FindAll_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_DecreaseAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_IncreaseAmountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_GiftCertificate_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_InternalProduct_ has fifty-five callback fields, one fewer than Orders_Order_, and
    ''' fifty-five matching events. FindByBvin, FindByBvin_WithCache and
    ''' FindByBvin_WithCacheAndClone are three distinct fields. A search or rename that matches on
    ''' FindByBvin alone reaches all three, so it must use the whole identifier.
    ''' </summary>
    Private Catalog_InternalProduct_Equals1OperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddProductInput_HtmlOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddProductInput_TextAreaOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddProductInputOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddProductChoiceOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddProductModifierOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ChoiceCombinationInsertedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ChoiceInputInsertedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ChoiceInputDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ChoiceInputRemovedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_AddAdditionalImagesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetChoicesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetInputsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetUpSellsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetUpSellCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetCrossSellCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_CrossSellsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_SearchByComplexPhraseOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_CreateCombinationsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetCombinationProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ShallowCopyOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_Clone_WithOptionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ReplacementTagsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByBvin_WithCacheOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByBvin_WithCacheAndCloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_DeleteAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindAll_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindCountByCategoryIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByCategoryIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByCartOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindBySkuOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByChoiceIdLightOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByChoiceIdFullOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindTotalProductsOrderedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_SetPropertyValueOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_ClearPropertyValuesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_GetPropertyValueOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindByAssociatedFileOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_FindChildrenOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_IsSkuUniqueOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_InternalProduct_UpdateSkuForVariantOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_Product_ has eleven callback fields and eleven matching events. Seven endings also
    ''' appear under Catalog_InternalProduct_: Equals1, Clone, ShallowCopy, FindByCriteria,
    ''' FindByCriteria_WithPaging, Commit and MarkAsDeleted. The three CopyValueToChildren names and
    ''' GetRowCount are the other four.
    ''' </summary>
    Private Catalog_Product_Equals1OperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_ShallowCopyOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_FindByCriteriaOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_FindByCriteria_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_CopyValueToChildrenOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_CopyValueToChildren1OperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_CopyValueToChildren2OperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_Product_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductChoice_ has thirteen callback fields and thirteen matching events. Eight
    ''' endings also appear under Catalog_ProductModifier_: ItemInserted, ItemDeleted, FindByBvin,
    ''' FindSharedByBvin, RemoveFromProduct, MarkAsDeleted, Clone and Commit.
    ''' </summary>
    Private Catalog_ProductChoice_Equals1OperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_ItemInsertedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_ItemDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_GetProductChoiceTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_GetSharedProductChoicesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_ConvertDataTableOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_FindSharedByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_RemoveFromProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoice_CommitOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductChoiceAndChoiceOptionPair_ has two callback fields and two matching events.
    ''' It has the longest middle segment in the class, but its length makes no difference at run
    ''' time.
    ''' </summary>
    Private Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductChoiceCombination_ has four callback fields and four matching events.
    ''' ConvertDataTable appears here and under Catalog_ProductChoice_, as two separate fields.
    ''' </summary>
    Private Catalog_ProductChoiceCombination_ConvertDataTableOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceCombination_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductChoiceOption_ has five callback fields and five matching events. Commit and
    ''' MarkAsDeleted together close names in eight groups: Marketing_Offer_,
    ''' Catalog_InternalProduct_, Catalog_Product_, Catalog_ProductChoice_,
    ''' Catalog_ProductChoiceCombination_, this group, Catalog_ProductInput_ and
    ''' Catalog_ProductModifier_.
    ''' </summary>
    Private Catalog_ProductChoiceOption_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceOption_FindByChoiceIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceOption_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceOption_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductChoiceOption_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductCrossSell_ has five callback fields and five matching events.
    ''' Catalog_ProductUpSell_ has the same five-name shape, with GetUpSellProduct in place of
    ''' GetCrossSellProduct.
    ''' </summary>
    Private Catalog_ProductCrossSell_GetCrossSellProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductCrossSell_FindByProductBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductCrossSell_Insert_MultipleOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductCrossSell_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductCrossSell_DeleteByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductFile_ has seventeen callback fields and seventeen matching events. FindByBvin
    ''' and FindByBvinAndProductBvin, GetAllFilesInVault and its _WithPaging form, and Save and
    ''' SaveFile are three pairs with near names. In each pair the two names are separate fields.
    ''' </summary>
    Private Catalog_ProductFile_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_FindByBvinAndProductBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_FindByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_SaveOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_GetAllFilesInVaultOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_GetAllFilesInVault_WithPagingOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_GetRowCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_GetFileCountOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_RemoveAssociatedProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_AddAssociatedProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_SaveFileOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_SetMinutesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFile_GetPhysicalFileOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductFilter_ has six callback fields and six matching events. FindAllFilters ends
    ''' differently from the usual FindAll, so a search for FindAllOperationCompleted does not reach
    ''' it.
    ''' </summary>
    Private Catalog_ProductFilter_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFilter_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFilter_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFilter_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFilter_FindByNameOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductFilter_FindAllFiltersOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductImage_ has six callback fields and six matching events, and the group is
    ''' built from the CRUD endings plus Clone and FindByProductId.
    ''' </summary>
    Private Catalog_ProductImage_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductImage_FindByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductImage_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductImage_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductImage_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductImage_CloneOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductInput_ has nine callback fields and nine matching events. ImportHtmlArea and
    ''' ImportTextInput are the two names that do not appear in any other group.
    ''' </summary>
    Private Catalog_ProductInput_GetProductInputTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_GetSharedProductInputsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_RemoveFromProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_CommitOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_ImportHtmlAreaOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInput_ImportTextInputOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductInventory_ has thirteen callback fields and thirteen matching events. Three
    ''' pairs mirror each other: ReserveQuantity and UnreserveQuantity, ShipQuantity and
    ''' UnshipQuantity, and AdjustAvailableQuantity and SetAvailableQuantity. Each name holds its
    ''' own delegate.
    ''' </summary>
    Private Catalog_ProductInventory_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_FindByProductIdOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_AdjustAvailableQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_SetAvailableQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_ReserveQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_UnreserveQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_ShipQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_UnshipQuantityOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductInventory_SetForVariantByKeysOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductModifier_ has ten callback fields and ten matching events. It shares eight
    ''' endings with Catalog_ProductChoice_ and adds GetProductModifierTypes and
    ''' GetSharedProductModifiers.
    ''' </summary>
    Private Catalog_ProductModifier_ItemInsertedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_ItemDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_GetProductModifierTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_GetSharedProductModifiersOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_FindSharedByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_RemoveFromProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_MarkAsDeletedOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_CloneOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductModifier_CommitOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductProperty_ has six callback fields and six matching events.
    ''' Catalog_ProductPropertyChoice_, next, has a longer middle segment, so its names never clash
    ''' with these.
    ''' </summary>
    Private Catalog_ProductProperty_FindByProductTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductProperty_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductProperty_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductProperty_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductProperty_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductProperty_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductPropertyChoice_ has six callback fields and six matching events.
    ''' FindByPropertyID keeps its capital ID as written, in the same way as other ID-ending names
    ''' such as FindByOrderID.
    ''' </summary>
    Private Catalog_ProductPropertyChoice_MoveUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductPropertyChoice_MoveDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductPropertyChoice_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductPropertyChoice_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductPropertyChoice_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductReview_ has seven callback fields and seven matching events. UpdateKarma and
    ''' GetNotApproved are the two names beyond the CRUD and FindByProductBvin endings.
    ''' </summary>
    Private Catalog_ProductReview_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_FindByProductBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_UpdateKarmaOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductReview_GetNotApprovedOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Catalog_ProductType_ has fifteen callback fields and fifteen matching events. MovePropertyUp
    ''' and MovePropertyDown differ from the plain MoveUp and MoveDown endings of other groups, so
    ''' they are not among the fourteen MoveUp and MoveDown fields.
    ''' </summary>
    Private Catalog_ProductType_FindNameForTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_HasProductsOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_MovePropertyUpOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_MovePropertyDownOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_InsertOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_UpdateOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_DeleteOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_FindAvailablePropertiesForTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_FindPropertiesForTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_FindAllOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_AddPropertyOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_RemovePropertyOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_UpdatePropertySortOrderOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductType_FindCountOfProductsByTypeOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' These three Catalog_ProductUpSell_ fields and the two declared earlier make five, each
    ''' matched by an event. This is the last callback field group in the class.
    ''' </summary>
    Private Catalog_ProductUpSell_GetUpSellProductOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductUpSell_FindByProductBvinOperationCompleted As System.Threading.SendOrPostCallback

    Private Catalog_ProductUpSell_InsertOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Like every Boolean field without an initializer, this starts as False. It is Private, so
    ''' only code inside WebServices3 can change it, in any of its partial parts. The
    ''' SoapHttpClientProtocol base class cannot see it.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean

    ''' <summary>
    ''' Shipping_ShippingRate_GetCopyCompleted is the first event. Visual Basic lets only code
    ''' inside WebServices3 use RaiseEvent on it; a derived class cannot raise it directly. Outside
    ''' code can only attach and detach handlers with AddHandler and RemoveHandler.
    ''' </summary>
    Public Event Shipping_ShippingRate_GetCopyCompleted As Shipping_ShippingRate_GetCopyCompletedEventHandler

    ''' <summary>
    ''' Nine Taxes_Tax_ events. Handlers attached to any of these events run one after another,
    ''' synchronously, on the thread that executes RaiseEvent, in the order they were attached.
    ''' </summary>
    Public Event Taxes_Tax_FindByBvinCompleted As Taxes_Tax_FindByBvinCompletedEventHandler

    Public Event Taxes_Tax_InsertCompleted As Taxes_Tax_InsertCompletedEventHandler

    Public Event Taxes_Tax_UpdateCompleted As Taxes_Tax_UpdateCompletedEventHandler

    Public Event Taxes_Tax_DeleteCompleted As Taxes_Tax_DeleteCompletedEventHandler

    Public Event Taxes_Tax_FindAllCompleted As Taxes_Tax_FindAllCompletedEventHandler

    Public Event Taxes_Tax_FindByCriteriaCompleted As Taxes_Tax_FindByCriteriaCompletedEventHandler

    Public Event Taxes_Tax_ApplyTaxCompleted As Taxes_Tax_ApplyTaxCompletedEventHandler

    Public Event Taxes_Tax_TaxAmountCompleted As Taxes_Tax_TaxAmountCompletedEventHandler

    Public Event Taxes_Tax_CalculateTaxForOrderCompleted As Taxes_Tax_CalculateTaxForOrderCompletedEventHandler

    ''' <summary>
    ''' Five Taxes_TaxClass_ events. If a handler throws, the handlers attached after it do not run
    ''' for that raise, and the exception travels back to the code that executed RaiseEvent.
    ''' </summary>
    Public Event Taxes_TaxClass_FindByBvinCompleted As Taxes_TaxClass_FindByBvinCompletedEventHandler

    Public Event Taxes_TaxClass_InsertCompleted As Taxes_TaxClass_InsertCompletedEventHandler

    Public Event Taxes_TaxClass_UpdateCompleted As Taxes_TaxClass_UpdateCompletedEventHandler

    Public Event Taxes_TaxClass_DeleteCompleted As Taxes_TaxClass_DeleteCompletedEventHandler

    Public Event Taxes_TaxClass_FindAllCompleted As Taxes_TaxClass_FindAllCompletedEventHandler

    ''' <summary>
    ''' Five Utilities_Conversions_ events. Each is an instance event, so a handler attached on one
    ''' WebServices3 object is never called when a different WebServices3 object raises the event of
    ''' the same name.
    ''' </summary>
    Public Event Utilities_Conversions_InchesToCentimetersCompleted As Utilities_Conversions_InchesToCentimetersCompletedEventHandler

    Public Event Utilities_Conversions_CentimetersToInchesCompleted As Utilities_Conversions_CentimetersToInchesCompletedEventHandler

    Public Event Utilities_Conversions_PoundsToKilogramsCompleted As Utilities_Conversions_PoundsToKilogramsCompletedEventHandler

    Public Event Utilities_Conversions_KilogramsToPoundsCompleted As Utilities_Conversions_KilogramsToPoundsCompletedEventHandler

    Public Event Utilities_Conversions_DecimalPoundsToOuncesCompleted As Utilities_Conversions_DecimalPoundsToOuncesCompletedEventHandler

    ''' <summary>
    ''' Two Utilities_CreditCardValidator_ events. An event declared with As and an existing
    ''' delegate type uses that type as given. Visual Basic generates no new nested handler type for
    ''' it, unlike an event declared with its own parameter list.
    ''' </summary>
    Public Event Utilities_CreditCardValidator_CleanCardNumberCompleted As Utilities_CreditCardValidator_CleanCardNumberCompletedEventHandler

    Public Event Utilities_CreditCardValidator_ValidateCardCompleted As Utilities_CreditCardValidator_ValidateCardCompletedEventHandler

    ''' <summary>
    ''' Utilities_DateHelpers_ and Utilities_DateRange_ events. Visual Basic requires an event's
    ''' delegate type to be a Sub delegate, so none of the handler types named here can return a
    ''' value to the code that raises the event.
    ''' </summary>
    Public Event Utilities_DateHelpers_MonthToStringCompleted As Utilities_DateHelpers_MonthToStringCompletedEventHandler

    Public Event Utilities_DateHelpers_BVShortDateCompleted As Utilities_DateHelpers_BVShortDateCompletedEventHandler

    Public Event Utilities_DateRange_CalculateDatesFromTypeCompleted As Utilities_DateRange_CalculateDatesFromTypeCompletedEventHandler

    ''' <summary>
    ''' Three Utilities_EnumToString_ events. A class that declares a variable of type WebServices3
    ''' WithEvents can bind methods to these events with a Handles clause, without any AddHandler
    ''' call.
    ''' </summary>
    Public Event Utilities_EnumToString_OrderShippingStatusCompleted As Utilities_EnumToString_OrderShippingStatusCompletedEventHandler

    Public Event Utilities_EnumToString_OrderPaymentStatusCompleted As Utilities_EnumToString_OrderPaymentStatusCompletedEventHandler

    Public Event Utilities_EnumToString_ProductInventoryStatusCompleted As Utilities_EnumToString_ProductInventoryStatusCompletedEventHandler

    ''' <summary>
    ''' Six Utilities_ImageHelper_ events. Assigning a different WebServices3 object to a WithEvents
    ''' variable moves every Handles-bound handler from the old object to the new one. Assigning
    ''' Nothing detaches them all.
    ''' </summary>
    Public Event Utilities_ImageHelper_SafeImageCompleted As Utilities_ImageHelper_SafeImageCompletedEventHandler

    Public Event Utilities_ImageHelper_GetValidImageCompleted As Utilities_ImageHelper_GetValidImageCompletedEventHandler

    Public Event Utilities_ImageHelper_GetImageInformationCompleted As Utilities_ImageHelper_GetImageInformationCompletedEventHandler

    Public Event Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompleted As Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompletedEventHandler

    Public Event Utilities_ImageHelper_CompressJpegCompleted As Utilities_ImageHelper_CompressJpegCompletedEventHandler

    Public Event Utilities_ImageHelper_ResizeImageCompleted As Utilities_ImageHelper_ResizeImageCompletedEventHandler

    ''' <summary>
    ''' Utilities_MailServices_ and Utilities_MimeTypes_ events. A handler attached with AddHandler
    ''' and a lambda can be removed later only if the same delegate is kept in a variable. Writing
    ''' the lambda again creates a new delegate that RemoveHandler does not find.
    ''' </summary>
    Public Event Utilities_MailServices_SendMailCompleted As Utilities_MailServices_SendMailCompletedEventHandler

    Public Event Utilities_MimeTypes_FindTypeForExtensionCompleted As Utilities_MimeTypes_FindTypeForExtensionCompletedEventHandler

    ''' <summary>
    ''' Seven Utilities_Money_ events. An event holds a strong reference to each handler's target.
    ''' An object that attached a handler stays reachable as long as this WebServices3 instance
    ''' does, until the handler is removed.
    ''' </summary>
    Public Event Utilities_Money_ApplyDiscountPercentCompleted As Utilities_Money_ApplyDiscountPercentCompletedEventHandler

    Public Event Utilities_Money_ApplyIncreasedPercentCompleted As Utilities_Money_ApplyIncreasedPercentCompletedEventHandler

    Public Event Utilities_Money_GetDiscountAmountByPercentCompleted As Utilities_Money_GetDiscountAmountByPercentCompletedEventHandler

    Public Event Utilities_Money_GetDiscountAmountCompleted As Utilities_Money_GetDiscountAmountCompletedEventHandler

    Public Event Utilities_Money_ApplyDiscountAmountCompleted As Utilities_Money_ApplyDiscountAmountCompletedEventHandler

    Public Event Utilities_Money_ApplyIncreasedAmountCompleted As Utilities_Money_ApplyIncreasedAmountCompletedEventHandler

    Public Event Utilities_Money_FormatMonetaryAmountForDisplayCompleted As Utilities_Money_FormatMonetaryAmountForDisplayCompletedEventHandler

    ''' <summary>
    ''' Attaching the same handler twice makes it run twice per raise. One RemoveHandler call then
    ''' removes only one of the two, the one attached last.
    ''' </summary>
    Public Event Utilities_PasswordGenerator_GeneratePasswordCompleted As Utilities_PasswordGenerator_GeneratePasswordCompletedEventHandler

    ''' <summary>
    ''' Three Utilities_RandomNumbers_ events. RemoveHandler with a handler that is not attached has
    ''' no effect and throws no exception.
    ''' </summary>
    Public Event Utilities_RandomNumbers_RandomIntegerCompleted As Utilities_RandomNumbers_RandomIntegerCompletedEventHandler

    Public Event Utilities_RandomNumbers_RandomIntegerRepeatableCompleted As Utilities_RandomNumbers_RandomIntegerRepeatableCompletedEventHandler

    Public Event Utilities_RandomNumbers_RandomInteger_WithSeedCompleted As Utilities_RandomNumbers_RandomInteger_WithSeedCompletedEventHandler

    ''' <summary>
    ''' Two Utilities_Serialization_ events. A handler attached or removed while RaiseEvent is
    ''' running takes effect from the next raise. The raise in progress works through the handler
    ''' list as it stood when that raise started.
    ''' </summary>
    Public Event Utilities_Serialization_SerializeToXmlCompleted As Utilities_Serialization_SerializeToXmlCompletedEventHandler

    Public Event Utilities_Serialization_DeserializeFromXmlCompleted As Utilities_Serialization_DeserializeFromXmlCompletedEventHandler

    ''' <summary>
    ''' Four Utilities_TextUtilities_ events. Handlers run in attach order, so a handler that
    ''' depends on the side effects of another must be attached after it.
    ''' </summary>
    Public Event Utilities_TextUtilities_PadStringCompleted As Utilities_TextUtilities_PadStringCompletedEventHandler

    Public Event Utilities_TextUtilities_PadStringLeftCompleted As Utilities_TextUtilities_PadStringLeftCompletedEventHandler

    Public Event Utilities_TextUtilities_GetStringRepresentationCompleted As Utilities_TextUtilities_GetStringRepresentationCompletedEventHandler

    Public Event Utilities_TextUtilities_TrimToLengthCompleted As Utilities_TextUtilities_TrimToLengthCompletedEventHandler

    ''' <summary>
    ''' Utilities_Translators_ and Utilities_UrlRewriter_ events. None of the events in this class
    ''' has custom AddHandler, RemoveHandler or RaiseEvent blocks, so attaching and raising use only
    ''' the compiler's default behaviour, with no added checks.
    ''' </summary>
    Public Event Utilities_Translators_DataTableToArrayCompleted As Utilities_Translators_DataTableToArrayCompletedEventHandler

    Public Event Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompleted As Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompletedEventHandler

    Public Event Utilities_UrlRewriter_BuildPhysicalUrlForProductCompleted As Utilities_UrlRewriter_BuildPhysicalUrlForProductCompletedEventHandler

    ''' <summary>
    ''' Seventeen WebAppSettings_ events, one for each WebAppSettings_ callback field. Changing the
    ''' delegate type of one of these events changes which handler signatures compile at every
    ''' AddHandler and Handles site that names it.
    ''' </summary>
    Public Event WebAppSettings_FindAllCompleted As WebAppSettings_FindAllCompletedEventHandler

    Public Event WebAppSettings_GetBooleanSettingCompleted As WebAppSettings_GetBooleanSettingCompletedEventHandler

    Public Event WebAppSettings_GetDecimalSettingCompleted As WebAppSettings_GetDecimalSettingCompletedEventHandler

    Public Event WebAppSettings_GetEncryptedStringSettingCompleted As WebAppSettings_GetEncryptedStringSettingCompletedEventHandler

    Public Event WebAppSettings_GetIntegerSettingCompleted As WebAppSettings_GetIntegerSettingCompletedEventHandler

    Public Event WebAppSettings_GetLongSettingCompleted As WebAppSettings_GetLongSettingCompletedEventHandler

    Public Event WebAppSettings_GetStringSettingCompleted As WebAppSettings_GetStringSettingCompletedEventHandler

    Public Event WebAppSettings_LoadCompleted As WebAppSettings_LoadCompletedEventHandler

    Public Event WebAppSettings_UpdateStringSettingCompleted As WebAppSettings_UpdateStringSettingCompletedEventHandler

    Public Event WebAppSettings_UpdateDecimalSettingCompleted As WebAppSettings_UpdateDecimalSettingCompletedEventHandler

    Public Event WebAppSettings_UpdateIntegerSettingCompleted As WebAppSettings_UpdateIntegerSettingCompletedEventHandler

    Public Event WebAppSettings_UpdateLongSettingCompleted As WebAppSettings_UpdateLongSettingCompletedEventHandler

    Public Event WebAppSettings_UpdateBooleanSettingCompleted As WebAppSettings_UpdateBooleanSettingCompletedEventHandler

    Public Event WebAppSettings_UpdateEncryptedStringSettingCompleted As WebAppSettings_UpdateEncryptedStringSettingCompletedEventHandler

    Public Event WebAppSettings_ConnectionStringCompleted As WebAppSettings_ConnectionStringCompletedEventHandler

    Public Event WebAppSettings_BvcProductNameCompleted As WebAppSettings_BvcProductNameCompletedEventHandler

    Public Event WebAppSettings_BvcVersionNumberCompleted As WebAppSettings_BvcVersionNumberCompletedEventHandler

    ''' <summary>
    ''' These Datalayer_ComponentSettingsManager events are split from the rest of their group,
    ''' which is declared further down. Declaration order has no effect on events either, so the
    ''' split does not change behaviour.
    ''' </summary>
    Public Event Datalayer_ComponentSettingsManager_GetAllSettingsListsCompleted As Datalayer_ComponentSettingsManager_GetAllSettingsListsCompletedEventHandler

    ''' <summary>
    ''' A single handler can be attached to several of these Datalayer_ComponentSettingsManager_
    ''' events if its signature fits each delegate type. It is then called once per raise of each
    ''' event it is attached to.
    ''' </summary>
    Public Event Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompleted As Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_SaveSettingCompleted As Datalayer_ComponentSettingsManager_SaveSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_ClearAllSettingsCompleted As Datalayer_ComponentSettingsManager_ClearAllSettingsCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetSettingListCompleted As Datalayer_ComponentSettingsManager_GetSettingListCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_FindSettingListItemCompleted As Datalayer_ComponentSettingsManager_FindSettingListItemCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_InsertSettingListItemCompleted As Datalayer_ComponentSettingsManager_InsertSettingListItemCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_DeleteSettingListCompleted As Datalayer_ComponentSettingsManager_DeleteSettingListCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_UpdateSettingListItemCompleted As Datalayer_ComponentSettingsManager_UpdateSettingListItemCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_DeleteSettingListItemCompleted As Datalayer_ComponentSettingsManager_DeleteSettingListItemCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompleted As Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompleted As Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_SaveBooleanSettingCompleted As Datalayer_ComponentSettingsManager_SaveBooleanSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetBooleanSettingCompleted As Datalayer_ComponentSettingsManager_GetBooleanSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompleted As Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_SaveIntegerSettingCompleted As Datalayer_ComponentSettingsManager_SaveIntegerSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetIntegerSettingCompleted As Datalayer_ComponentSettingsManager_GetIntegerSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompleted As Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_SaveDecimalSettingCompleted As Datalayer_ComponentSettingsManager_SaveDecimalSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetDecimalSettingCompleted As Datalayer_ComponentSettingsManager_GetDecimalSettingCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompleted As Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompletedEventHandler

    ''' <summary>
    ''' Seven Marketing_Offer_ events. Outside code cannot read the handler list of an event or test
    ''' whether any handler is attached; only code inside WebServices3 can reach that information.
    ''' </summary>
    Public Event Marketing_Offer_FindByCouponCodeCompleted As Marketing_Offer_FindByCouponCodeCompletedEventHandler

    Public Event Marketing_Offer_GetOfferTypesCompleted As Marketing_Offer_GetOfferTypesCompletedEventHandler

    Public Event Marketing_Offer_GetAllOffersCompleted As Marketing_Offer_GetAllOffersCompletedEventHandler

    Public Event Marketing_Offer_FindByBvinCompleted As Marketing_Offer_FindByBvinCompletedEventHandler

    Public Event Marketing_Offer_DeleteCompleted As Marketing_Offer_DeleteCompletedEventHandler

    Public Event Marketing_Offer_CommitCompleted As Marketing_Offer_CommitCompletedEventHandler

    Public Event Marketing_Offer_MarkAsDeletedCompleted As Marketing_Offer_MarkAsDeletedCompletedEventHandler

    ''' <summary>
    ''' Twenty-one Marketing_Sale_ events. MemberwiseClone copies every field, event backing fields
    ''' included, so a shallow copy of a WebServices3 object would start out sharing the same
    ''' handler delegates as the original.
    ''' </summary>
    Public Event Marketing_Sale_GetAllValidSalesCompleted As Marketing_Sale_GetAllValidSalesCompletedEventHandler

    Public Event Marketing_Sale_GetAllSalesCompleted As Marketing_Sale_GetAllSalesCompletedEventHandler

    Public Event Marketing_Sale_InsertCompleted As Marketing_Sale_InsertCompletedEventHandler

    Public Event Marketing_Sale_DeleteCompleted As Marketing_Sale_DeleteCompletedEventHandler

    Public Event Marketing_Sale_UpdateCompleted As Marketing_Sale_UpdateCompletedEventHandler

    Public Event Marketing_Sale_FindByBvinCompleted As Marketing_Sale_FindByBvinCompletedEventHandler

    Public Event Marketing_Sale_AddProductCompleted As Marketing_Sale_AddProductCompletedEventHandler

    Public Event Marketing_Sale_AddCategoryCompleted As Marketing_Sale_AddCategoryCompletedEventHandler

    Public Event Marketing_Sale_AddProductTypeCompleted As Marketing_Sale_AddProductTypeCompletedEventHandler

    Public Event Marketing_Sale_RemoveProductCompleted As Marketing_Sale_RemoveProductCompletedEventHandler

    Public Event Marketing_Sale_RemoveCategoryCompleted As Marketing_Sale_RemoveCategoryCompletedEventHandler

    Public Event Marketing_Sale_RemoveProductTypeCompleted As Marketing_Sale_RemoveProductTypeCompletedEventHandler

    Public Event Marketing_Sale_ClearProductsCompleted As Marketing_Sale_ClearProductsCompletedEventHandler

    Public Event Marketing_Sale_ClearCategoriesCompleted As Marketing_Sale_ClearCategoriesCompletedEventHandler

    Public Event Marketing_Sale_ClearProductTypesCompleted As Marketing_Sale_ClearProductTypesCompletedEventHandler

    Public Event Marketing_Sale_GetAllProductsCompleted As Marketing_Sale_GetAllProductsCompletedEventHandler

    Public Event Marketing_Sale_GetAllCategoriesCompleted As Marketing_Sale_GetAllCategoriesCompletedEventHandler

    Public Event Marketing_Sale_GetAllProductTypesCompleted As Marketing_Sale_GetAllProductTypesCompletedEventHandler

    Public Event Marketing_Sale_IsApplicableToProductCompleted As Marketing_Sale_IsApplicableToProductCompletedEventHandler

    Public Event Marketing_Sale_IsApplicableToCategoryCompleted As Marketing_Sale_IsApplicableToCategoryCompletedEventHandler

    Public Event Marketing_Sale_IsApplicableToProductTypeCompleted As Marketing_Sale_IsApplicableToProductTypeCompletedEventHandler

    ''' <summary>
    ''' Twenty-six Membership_Role_ events. One handler method's Handles clause may name several of
    ''' these events, separated by commas, provided its signature fits every one of their delegate
    ''' types.
    ''' </summary>
    Public Event Membership_Role_AddPermissionsCompleted As Membership_Role_AddPermissionsCompletedEventHandler

    Public Event Membership_Role_FindByBvinCompleted As Membership_Role_FindByBvinCompletedEventHandler

    Public Event Membership_Role_InsertCompleted As Membership_Role_InsertCompletedEventHandler

    Public Event Membership_Role_UpdateCompleted As Membership_Role_UpdateCompletedEventHandler

    Public Event Membership_Role_FindAllCompleted As Membership_Role_FindAllCompletedEventHandler

    Public Event Membership_Role_DeleteCompleted As Membership_Role_DeleteCompletedEventHandler

    Public Event Membership_Role_AddPermissionToRoleCompleted As Membership_Role_AddPermissionToRoleCompletedEventHandler

    Public Event Membership_Role_RemovePermissionFromRoleCompleted As Membership_Role_RemovePermissionFromRoleCompletedEventHandler

    Public Event Membership_Role_FindByUserIdCompleted As Membership_Role_FindByUserIdCompletedEventHandler

    Public Event Membership_Role_FindNotInUserIdCompleted As Membership_Role_FindNotInUserIdCompletedEventHandler

    Public Event Membership_Role_AddUserCompleted As Membership_Role_AddUserCompletedEventHandler

    Public Event Membership_Role_RemoveUserCompleted As Membership_Role_RemoveUserCompletedEventHandler

    Public Event Membership_Role_FindUsersInRoleCompleted As Membership_Role_FindUsersInRoleCompletedEventHandler

    Public Event Membership_Role_FindUsersNotInRoleCompleted As Membership_Role_FindUsersNotInRoleCompletedEventHandler

    Public Event Membership_Role_AddUserToRolesCompleted As Membership_Role_AddUserToRolesCompletedEventHandler

    Public Event Membership_Role_AddUsersToRoleCompleted As Membership_Role_AddUsersToRoleCompletedEventHandler

    Public Event Membership_Role_AddUsersToRolesCompleted As Membership_Role_AddUsersToRolesCompletedEventHandler

    Public Event Membership_Role_RemoveUserFromRolesCompleted As Membership_Role_RemoveUserFromRolesCompletedEventHandler

    Public Event Membership_Role_RemoveUsersFromRoleCompleted As Membership_Role_RemoveUsersFromRoleCompletedEventHandler

    Public Event Membership_Role_RemoveUsersFromRolesCompleted As Membership_Role_RemoveUsersFromRolesCompletedEventHandler

    Public Event Membership_Role_AddPermissionsToRoleCompleted As Membership_Role_AddPermissionsToRoleCompletedEventHandler

    Public Event Membership_Role_AddPermissionToRolesCompleted As Membership_Role_AddPermissionToRolesCompletedEventHandler

    Public Event Membership_Role_AddPermissionsToRolesCompleted As Membership_Role_AddPermissionsToRolesCompletedEventHandler

    Public Event Membership_Role_RemovePermissionsFromRoleCompleted As Membership_Role_RemovePermissionsFromRoleCompletedEventHandler

    Public Event Membership_Role_RemovePermissionFromRolesCompleted As Membership_Role_RemovePermissionFromRolesCompletedEventHandler

    Public Event Membership_Role_RemovePermissionsFromRolesCompleted As Membership_Role_RemovePermissionsFromRolesCompletedEventHandler

    ''' <summary>
    ''' Eight Membership_RolePermission_ events. Relaxed delegate conversion lets a handler with no
    ''' parameters be attached to any of these events; the arguments are then discarded.
    ''' </summary>
    Public Event Membership_RolePermission_FindByBvinCompleted As Membership_RolePermission_FindByBvinCompletedEventHandler

    Public Event Membership_RolePermission_InsertCompleted As Membership_RolePermission_InsertCompletedEventHandler

    Public Event Membership_RolePermission_UpdateCompleted As Membership_RolePermission_UpdateCompletedEventHandler

    Public Event Membership_RolePermission_FindAllCompleted As Membership_RolePermission_FindAllCompletedEventHandler

    Public Event Membership_RolePermission_DeleteCompleted As Membership_RolePermission_DeleteCompletedEventHandler

    Public Event Membership_RolePermission_FindByRoleIdCompleted As Membership_RolePermission_FindByRoleIdCompletedEventHandler

    Public Event Membership_RolePermission_FindNotInRoleIdCompleted As Membership_RolePermission_FindNotInRoleIdCompletedEventHandler

    Public Event Membership_RolePermission_FindByUserIdCompleted As Membership_RolePermission_FindByUserIdCompletedEventHandler

    ''' <summary>
    ''' Twenty-six Membership_UserAccount_ events. A Shared method can be a handler. AddHandler with
    ''' AddressOf a Shared method keeps no object alive through the event.
    ''' </summary>
    Public Event Membership_UserAccount_AddAddressCollectionCompleted As Membership_UserAccount_AddAddressCollectionCompletedEventHandler

    Public Event Membership_UserAccount_CheckLockCompleted As Membership_UserAccount_CheckLockCompletedEventHandler

    Public Event Membership_UserAccount_UnlockCompleted As Membership_UserAccount_UnlockCompletedEventHandler

    Public Event Membership_UserAccount_LockCompleted As Membership_UserAccount_LockCompletedEventHandler

    Public Event Membership_UserAccount_ReplacementTagsCompleted As Membership_UserAccount_ReplacementTagsCompletedEventHandler

    Public Event Membership_UserAccount_FindByBvinCompleted As Membership_UserAccount_FindByBvinCompletedEventHandler

    Public Event Membership_UserAccount_DeleteCompleted As Membership_UserAccount_DeleteCompletedEventHandler

    Public Event Membership_UserAccount_InsertCompleted As Membership_UserAccount_InsertCompletedEventHandler

    Public Event Membership_UserAccount_Insert_WithStatusCompleted As Membership_UserAccount_Insert_WithStatusCompletedEventHandler

    Public Event Membership_UserAccount_UpdateCompleted As Membership_UserAccount_UpdateCompletedEventHandler

    Public Event Membership_UserAccount_Update_WithStatusCompleted As Membership_UserAccount_Update_WithStatusCompletedEventHandler

    Public Event Membership_UserAccount_FindAllCompleted As Membership_UserAccount_FindAllCompletedEventHandler

    Public Event Membership_UserAccount_FindByUserNameCompleted As Membership_UserAccount_FindByUserNameCompletedEventHandler

    Public Event Membership_UserAccount_FindByEmailCompleted As Membership_UserAccount_FindByEmailCompletedEventHandler

    Public Event Membership_UserAccount_FindAllWithFilter_WithPagingCompleted As Membership_UserAccount_FindAllWithFilter_WithPagingCompletedEventHandler

    Public Event Membership_UserAccount_FindAllWithFilterCompleted As Membership_UserAccount_FindAllWithFilterCompletedEventHandler

    Public Event Membership_UserAccount_GetRowCountCompleted As Membership_UserAccount_GetRowCountCompletedEventHandler

    Public Event Membership_UserAccount_CheckIfNewAddressAndAddCompleted As Membership_UserAccount_CheckIfNewAddressAndAddCompletedEventHandler

    Public Event Membership_UserAccount_EncryptPasswordCompleted As Membership_UserAccount_EncryptPasswordCompletedEventHandler

    Public Event Membership_UserAccount_DecryptPasswordCompleted As Membership_UserAccount_DecryptPasswordCompletedEventHandler

    Public Event Membership_UserAccount_ChangePasswordCompleted As Membership_UserAccount_ChangePasswordCompletedEventHandler

    Public Event Membership_UserAccount_ValidateUserCompleted As Membership_UserAccount_ValidateUserCompletedEventHandler

    Public Event Membership_UserAccount_DoPasswordsMatchCompleted As Membership_UserAccount_DoPasswordsMatchCompletedEventHandler

    Public Event Membership_UserAccount_DoesUserHavePermissionCompleted As Membership_UserAccount_DoesUserHavePermissionCompletedEventHandler

    Public Event Membership_UserAccount_DoesUserHaveAllPermissionsCompleted As Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEventHandler

    Public Event Membership_UserAccount_GeneratePasswordCompleted As Membership_UserAccount_GeneratePasswordCompletedEventHandler

    ''' <summary>
    ''' Five Membership_UserQuestion_ events. A handler can detach itself with RemoveHandler from
    ''' inside its own call. It still finishes that call, and it is not called on later raises.
    ''' </summary>
    Public Event Membership_UserQuestion_FindByBvinCompleted As Membership_UserQuestion_FindByBvinCompletedEventHandler

    Public Event Membership_UserQuestion_FindAllCompleted As Membership_UserQuestion_FindAllCompletedEventHandler

    Public Event Membership_UserQuestion_InsertCompleted As Membership_UserQuestion_InsertCompletedEventHandler

    Public Event Membership_UserQuestion_UpdateCompleted As Membership_UserQuestion_UpdateCompletedEventHandler

    Public Event Membership_UserQuestion_DeleteCompleted As Membership_UserQuestion_DeleteCompletedEventHandler

    ''' <summary>
    ''' Six Metrics_EventLog_ events. Windows Forms controls may be touched only from the thread
    ''' that created them. A handler that updates a control therefore relies on RaiseEvent running
    ''' on that thread.
    ''' </summary>
    Public Event Metrics_EventLog_LogEventCompleted As Metrics_EventLog_LogEventCompletedEventHandler

    Public Event Metrics_EventLog_InsertCompleted As Metrics_EventLog_InsertCompletedEventHandler

    Public Event Metrics_EventLog_DeleteCompleted As Metrics_EventLog_DeleteCompletedEventHandler

    Public Event Metrics_EventLog_DeleteAllCompleted As Metrics_EventLog_DeleteAllCompletedEventHandler

    Public Event Metrics_EventLog_FindAllCompleted As Metrics_EventLog_FindAllCompletedEventHandler

    Public Event Metrics_EventLog_FindByCriteriaCompleted As Metrics_EventLog_FindByCriteriaCompletedEventHandler

    ''' <summary>
    ''' Nine Metrics_SearchQuery_ events. Handles-bound handlers are attached when the WithEvents
    ''' variable is assigned, not when the class holding it is created. A raise before that
    ''' assignment reaches none of them.
    ''' </summary>
    Public Event Metrics_SearchQuery_FindByBvinCompleted As Metrics_SearchQuery_FindByBvinCompletedEventHandler

    Public Event Metrics_SearchQuery_FindByQueryPhaseCompleted As Metrics_SearchQuery_FindByQueryPhaseCompletedEventHandler

    Public Event Metrics_SearchQuery_InsertCompleted As Metrics_SearchQuery_InsertCompletedEventHandler

    Public Event Metrics_SearchQuery_DeleteCompleted As Metrics_SearchQuery_DeleteCompletedEventHandler

    Public Event Metrics_SearchQuery_DeleteAllCompleted As Metrics_SearchQuery_DeleteAllCompletedEventHandler

    Public Event Metrics_SearchQuery_DeleteSearchesOlderThanCompleted As Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEventHandler

    Public Event Metrics_SearchQuery_FindAllCompleted As Metrics_SearchQuery_FindAllCompletedEventHandler

    Public Event Metrics_SearchQuery_FindByShopperIDCompleted As Metrics_SearchQuery_FindByShopperIDCompletedEventHandler

    Public Event Metrics_SearchQuery_FindQueryCountReportCompleted As Metrics_SearchQuery_FindQueryCountReportCompletedEventHandler

    ''' <summary>
    ''' Thirteen Orders_LineItem_ events. Type.GetEvents lists each of them, and the
    ''' EventHandlerType property of each result reports the delegate type named after As.
    ''' </summary>
    Public Event Orders_LineItem_ReplacementTagsCompleted As Orders_LineItem_ReplacementTagsCompletedEventHandler

    Public Event Orders_LineItem_CloneCompleted As Orders_LineItem_CloneCompletedEventHandler

    Public Event Orders_LineItem_FindByBvinCompleted As Orders_LineItem_FindByBvinCompletedEventHandler

    Public Event Orders_LineItem_InsertCompleted As Orders_LineItem_InsertCompletedEventHandler

    Public Event Orders_LineItem_UpdateCompleted As Orders_LineItem_UpdateCompletedEventHandler

    Public Event Orders_LineItem_DeleteCompleted As Orders_LineItem_DeleteCompletedEventHandler

    Public Event Orders_LineItem_FindByOrderIdCompleted As Orders_LineItem_FindByOrderIdCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertyExistsCompleted As Orders_LineItem_CustomPropertyExistsCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertySetCompleted As Orders_LineItem_CustomPropertySetCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertyGetCompleted As Orders_LineItem_CustomPropertyGetCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertyRemoveCompleted As Orders_LineItem_CustomPropertyRemoveCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertiesToXmlCompleted As Orders_LineItem_CustomPropertiesToXmlCompletedEventHandler

    Public Event Orders_LineItem_CustomPropertiesFromXmlCompleted As Orders_LineItem_CustomPropertiesFromXmlCompletedEventHandler

    ''' <summary>
    ''' Four Orders_LineItemInput_ events. An event with no handlers costs one Nothing reference per
    ''' instance. The first AddHandler stores one delegate, and each further AddHandler replaces it
    ''' with a new combined delegate.
    ''' </summary>
    Public Event Orders_LineItemInput_CloneCompleted As Orders_LineItemInput_CloneCompletedEventHandler

    Public Event Orders_LineItemInput_InsertCompleted As Orders_LineItemInput_InsertCompletedEventHandler

    Public Event Orders_LineItemInput_UpdateCompleted As Orders_LineItemInput_UpdateCompletedEventHandler

    Public Event Orders_LineItemInput_FindByLineItemIdCompleted As Orders_LineItemInput_FindByLineItemIdCompletedEventHandler

    ''' <summary>
    ''' Fifty-six Orders_Order_ events, the largest set. Each AddHandler copies the whole existing
    ''' handler list into a new delegate. Worked number: attaching ten handlers one by one copies 1
    ''' + 2 + ... + 10 = 55 list entries in total.
    ''' </summary>
    Public Event Orders_Order_AddItemCompleted As Orders_Order_AddItemCompletedEventHandler

    Public Event Orders_Order_AddItem_ByBvinCompleted As Orders_Order_AddItem_ByBvinCompletedEventHandler

    Public Event Orders_Order_RemoveItemCompleted As Orders_Order_RemoveItemCompletedEventHandler

    Public Event Orders_Order_UpdateItemQuantityCompleted As Orders_Order_UpdateItemQuantityCompletedEventHandler

    Public Event Orders_Order_AssociatedProductForItemCompleted As Orders_Order_AssociatedProductForItemCompletedEventHandler

    Public Event Orders_Order_UpdateSubTotalCompleted As Orders_Order_UpdateSubTotalCompletedEventHandler

    Public Event Orders_Order_AddNoteCompleted As Orders_Order_AddNoteCompletedEventHandler

    Public Event Orders_Order_AddPaymentCompleted As Orders_Order_AddPaymentCompletedEventHandler

    Public Event Orders_Order_RemovePaymentCompleted As Orders_Order_RemovePaymentCompletedEventHandler

    Public Event Orders_Order_AddCouponCodeCompleted As Orders_Order_AddCouponCodeCompletedEventHandler

    Public Event Orders_Order_ValidateCouponCodeCompleted As Orders_Order_ValidateCouponCodeCompletedEventHandler

    Public Event Orders_Order_CouponCodeExistsCompleted As Orders_Order_CouponCodeExistsCompletedEventHandler

    Public Event Orders_Order_GetShippingGroupsCompleted As Orders_Order_GetShippingGroupsCompletedEventHandler

    Public Event Orders_Order_RemoveCouponCodeCompleted As Orders_Order_RemoveCouponCodeCompletedEventHandler

    Public Event Orders_Order_RemoveAllCouponCodesCompleted As Orders_Order_RemoveAllCouponCodesCompletedEventHandler

    Public Event Orders_Order_FullOrderStatusDescriptionCompleted As Orders_Order_FullOrderStatusDescriptionCompletedEventHandler

    Public Event Orders_Order_GetLineItemCompleted As Orders_Order_GetLineItemCompletedEventHandler

    Public Event Orders_Order_FindAvailableShippingRatesCompleted As Orders_Order_FindAvailableShippingRatesCompletedEventHandler

    Public Event Orders_Order_ApplyShippingRateCompleted As Orders_Order_ApplyShippingRateCompletedEventHandler

    Public Event Orders_Order_PaymentSummaryCompleted As Orders_Order_PaymentSummaryCompletedEventHandler

    Public Event Orders_Order_EvaluatePaymentStatusCompleted As Orders_Order_EvaluatePaymentStatusCompletedEventHandler

    Public Event Orders_Order_EvaluateShippingStatusCompleted As Orders_Order_EvaluateShippingStatusCompletedEventHandler

    Public Event Orders_Order_CleanupCartsCompleted As Orders_Order_CleanupCartsCompletedEventHandler

    Public Event Orders_Order_ReplacementTagsCompleted As Orders_Order_ReplacementTagsCompletedEventHandler

    Public Event Orders_Order_MoveToNextStatusCompleted As Orders_Order_MoveToNextStatusCompletedEventHandler

    Public Event Orders_Order_MoveToPreviousStatusCompleted As Orders_Order_MoveToPreviousStatusCompletedEventHandler

    Public Event Orders_Order_CopyItemsToCompleted As Orders_Order_CopyItemsToCompletedEventHandler

    Public Event Orders_Order_GetGiftCertificatesCompleted As Orders_Order_GetGiftCertificatesCompletedEventHandler

    Public Event Orders_Order_AddPackageCompleted As Orders_Order_AddPackageCompletedEventHandler

    Public Event Orders_Order_AddPackagesCompleted As Orders_Order_AddPackagesCompletedEventHandler

    Public Event Orders_Order_RemovePackageCompleted As Orders_Order_RemovePackageCompletedEventHandler

    Public Event Orders_Order_FindPackagesCompleted As Orders_Order_FindPackagesCompletedEventHandler

    Public Event Orders_Order_FindSuggestedPackagesCompleted As Orders_Order_FindSuggestedPackagesCompletedEventHandler

    Public Event Orders_Order_FindShippedPackagesCompleted As Orders_Order_FindShippedPackagesCompletedEventHandler

    Public Event Orders_Order_ClearSuggestedPackagesCompleted As Orders_Order_ClearSuggestedPackagesCompletedEventHandler

    Public Event Orders_Order_ReserveInventoryForAllItemsCompleted As Orders_Order_ReserveInventoryForAllItemsCompletedEventHandler

    Public Event Orders_Order_UnreserveInventoryForAllItemsCompleted As Orders_Order_UnreserveInventoryForAllItemsCompletedEventHandler

    Public Event Orders_Order_FindByBvinCompleted As Orders_Order_FindByBvinCompletedEventHandler

    Public Event Orders_Order_InsertCompleted As Orders_Order_InsertCompletedEventHandler

    Public Event Orders_Order_UpdateCompleted As Orders_Order_UpdateCompletedEventHandler

    Public Event Orders_Order_DeleteCompleted As Orders_Order_DeleteCompletedEventHandler

    Public Event Orders_Order_DeleteWithInventoryReturnCompleted As Orders_Order_DeleteWithInventoryReturnCompletedEventHandler

    Public Event Orders_Order_FindByCriteriaCompleted As Orders_Order_FindByCriteriaCompletedEventHandler

    Public Event Orders_Order_FindByCriteria_WithPagingCompleted As Orders_Order_FindByCriteria_WithPagingCompletedEventHandler

    Public Event Orders_Order_GetRowCountCompleted As Orders_Order_GetRowCountCompletedEventHandler

    Public Event Orders_Order_FindMaxOrderNumberCompleted As Orders_Order_FindMaxOrderNumberCompletedEventHandler

    Public Event Orders_Order_FindUserTotalsCompleted As Orders_Order_FindUserTotalsCompletedEventHandler

    Public Event Orders_Order_FindByUserCompleted As Orders_Order_FindByUserCompletedEventHandler

    Public Event Orders_Order_FindByCouponCodeCompleted As Orders_Order_FindByCouponCodeCompletedEventHandler

    Public Event Orders_Order_FindByRangeCompleted As Orders_Order_FindByRangeCompletedEventHandler

    Public Event Orders_Order_CustomPropertyExistsCompleted As Orders_Order_CustomPropertyExistsCompletedEventHandler

    Public Event Orders_Order_CustomPropertySetCompleted As Orders_Order_CustomPropertySetCompletedEventHandler

    Public Event Orders_Order_CustomPropertyGetCompleted As Orders_Order_CustomPropertyGetCompletedEventHandler

    Public Event Orders_Order_CustomPropertyRemoveCompleted As Orders_Order_CustomPropertyRemoveCompletedEventHandler

    Public Event Orders_Order_CustomPropertiesToXmlCompleted As Orders_Order_CustomPropertiesToXmlCompletedEventHandler

    Public Event Orders_Order_CustomPropertiesFromXmlCompleted As Orders_Order_CustomPropertiesFromXmlCompletedEventHandler

    ''' <summary>
    ''' Nine Orders_OrderCoupon_ events. A handler whose signature does not fit the event's delegate
    ''' type is rejected at compile time, unless relaxed conversion can bridge the gap, for example
    ''' by dropping all parameters or by widening a parameter to Object.
    ''' </summary>
    Public Event Orders_OrderCoupon_FindByBvinCompleted As Orders_OrderCoupon_FindByBvinCompletedEventHandler

    Public Event Orders_OrderCoupon_FindByOrderBvinCompleted As Orders_OrderCoupon_FindByOrderBvinCompletedEventHandler

    Public Event Orders_OrderCoupon_InsertCompleted As Orders_OrderCoupon_InsertCompletedEventHandler

    Public Event Orders_OrderCoupon_UpdateCompleted As Orders_OrderCoupon_UpdateCompletedEventHandler

    Public Event Orders_OrderCoupon_DeleteCompleted As Orders_OrderCoupon_DeleteCompletedEventHandler

    Public Event Orders_OrderCoupon_DeleteByCouponCodeCompleted As Orders_OrderCoupon_DeleteByCouponCodeCompletedEventHandler

    Public Event Orders_OrderCoupon_DeleteByOrderBvinCompleted As Orders_OrderCoupon_DeleteByOrderBvinCompletedEventHandler

    Public Event Orders_OrderCoupon_GetUseTimesByUserIdCompleted As Orders_OrderCoupon_GetUseTimesByUserIdCompletedEventHandler

    Public Event Orders_OrderCoupon_GetUseTimesForStoreCompleted As Orders_OrderCoupon_GetUseTimesForStoreCompletedEventHandler

    ''' <summary>
    ''' Five Orders_OrderNote_ events. RemoveHandler matches by method and target, so removing
    ''' AddressOf obj.M detaches a handler that was attached earlier through a separate AddressOf
    ''' obj.M expression.
    ''' </summary>
    Public Event Orders_OrderNote_FindByBvinCompleted As Orders_OrderNote_FindByBvinCompletedEventHandler

    Public Event Orders_OrderNote_FindByOrderIDCompleted As Orders_OrderNote_FindByOrderIDCompletedEventHandler

    Public Event Orders_OrderNote_InsertCompleted As Orders_OrderNote_InsertCompletedEventHandler

    Public Event Orders_OrderNote_UpdateCompleted As Orders_OrderNote_UpdateCompletedEventHandler

    Public Event Orders_OrderNote_DeleteCompleted As Orders_OrderNote_DeleteCompletedEventHandler

    ''' <summary>
    ''' Four Orders_OrderNumberGenerator_ events. Public events belong to the class's contract.
    ''' Renaming or removing one breaks every Handles clause and AddHandler that names it, at
    ''' compile time in Visual Basic code.
    ''' </summary>
    Public Event Orders_OrderNumberGenerator_GenerateNewOrderNumberCompleted As Orders_OrderNumberGenerator_GenerateNewOrderNumberCompletedEventHandler

    Public Event Orders_OrderNumberGenerator_LoadSeedCompleted As Orders_OrderNumberGenerator_LoadSeedCompletedEventHandler

    Public Event Orders_OrderNumberGenerator_SaveSeedCompleted As Orders_OrderNumberGenerator_SaveSeedCompletedEventHandler

    Public Event Orders_OrderNumberGenerator_SaveSeed_WithValueCompleted As Orders_OrderNumberGenerator_SaveSeed_WithValueCompletedEventHandler

    ''' <summary>
    ''' Thirteen Orders_OrderPayment_ events. An object that attaches handlers to several of these
    ''' events must detach from each one to be released. Detaching from one event leaves its
    ''' handlers on the others in place.
    ''' </summary>
    Public Event Orders_OrderPayment_FindMethodCompleted As Orders_OrderPayment_FindMethodCompletedEventHandler

    Public Event Orders_OrderPayment_FindByBvinCompleted As Orders_OrderPayment_FindByBvinCompletedEventHandler

    Public Event Orders_OrderPayment_FindByOrderIDCompleted As Orders_OrderPayment_FindByOrderIDCompletedEventHandler

    Public Event Orders_OrderPayment_FindByThirdPartyTransactionIdCompleted As Orders_OrderPayment_FindByThirdPartyTransactionIdCompletedEventHandler

    Public Event Orders_OrderPayment_InsertCompleted As Orders_OrderPayment_InsertCompletedEventHandler

    Public Event Orders_OrderPayment_UpdateCompleted As Orders_OrderPayment_UpdateCompletedEventHandler

    Public Event Orders_OrderPayment_DeleteCompleted As Orders_OrderPayment_DeleteCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertyExistsCompleted As Orders_OrderPayment_CustomPropertyExistsCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertySetCompleted As Orders_OrderPayment_CustomPropertySetCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertyGetCompleted As Orders_OrderPayment_CustomPropertyGetCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertyRemoveCompleted As Orders_OrderPayment_CustomPropertyRemoveCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertiesToXmlCompleted As Orders_OrderPayment_CustomPropertiesToXmlCompletedEventHandler

    Public Event Orders_OrderPayment_CustomPropertiesFromXmlCompleted As Orders_OrderPayment_CustomPropertiesFromXmlCompletedEventHandler

    ''' <summary>
    ''' Eight Orders_OrderStatusCode_ events. RaiseEvent passes the same argument objects to every
    ''' handler, so a change one handler makes to a mutable argument is seen by the handlers after
    ''' it.
    ''' </summary>
    Public Event Orders_OrderStatusCode_MoveUpCompleted As Orders_OrderStatusCode_MoveUpCompletedEventHandler

    Public Event Orders_OrderStatusCode_MoveDownCompleted As Orders_OrderStatusCode_MoveDownCompletedEventHandler

    Public Event Orders_OrderStatusCode_FindByBvinCompleted As Orders_OrderStatusCode_FindByBvinCompletedEventHandler

    Public Event Orders_OrderStatusCode_FindAllCompleted As Orders_OrderStatusCode_FindAllCompletedEventHandler

    Public Event Orders_OrderStatusCode_InsertCompleted As Orders_OrderStatusCode_InsertCompletedEventHandler

    Public Event Orders_OrderStatusCode_UpdateCompleted As Orders_OrderStatusCode_UpdateCompletedEventHandler

    Public Event Orders_OrderStatusCode_DeleteCompleted As Orders_OrderStatusCode_DeleteCompletedEventHandler

    Public Event Orders_OrderStatusCode_UpdateSortOrderCompleted As Orders_OrderStatusCode_UpdateSortOrderCompletedEventHandler

    ''' <summary>
    ''' Eight Orders_RMA_ events. An event can be raised from whichever thread runs the raising code
    ''' inside WebServices3; the event itself never switches threads.
    ''' </summary>
    Public Event Orders_RMA_ReplacementTagsCompleted As Orders_RMA_ReplacementTagsCompletedEventHandler

    Public Event Orders_RMA_InsertCompleted As Orders_RMA_InsertCompletedEventHandler

    Public Event Orders_RMA_UpdateCompleted As Orders_RMA_UpdateCompletedEventHandler

    Public Event Orders_RMA_Update_WithAdminRequestCompleted As Orders_RMA_Update_WithAdminRequestCompletedEventHandler

    Public Event Orders_RMA_FindByBvinCompleted As Orders_RMA_FindByBvinCompletedEventHandler

    Public Event Orders_RMA_FindAll_WithPagingCompleted As Orders_RMA_FindAll_WithPagingCompletedEventHandler

    Public Event Orders_RMA_FindAllCompleted As Orders_RMA_FindAllCompletedEventHandler

    Public Event Orders_RMA_GetRowCountCompleted As Orders_RMA_GetRowCountCompletedEventHandler

    ''' <summary>
    ''' Four Orders_RMAItem_ events. A long-running handler delays every handler after it and the
    ''' code that follows RaiseEvent, because the raise waits for each handler in turn.
    ''' </summary>
    Public Event Orders_RMAItem_InsertCompleted As Orders_RMAItem_InsertCompletedEventHandler

    Public Event Orders_RMAItem_UpdateCompleted As Orders_RMAItem_UpdateCompletedEventHandler

    Public Event Orders_RMAItem_FindByRMABvinCompleted As Orders_RMAItem_FindByRMABvinCompletedEventHandler

    Public Event Orders_RMAItem_FindByBvinCompleted As Orders_RMAItem_FindByBvinCompletedEventHandler

    ''' <summary>
    ''' Payment_AvailableGateways_ and Payment_AvailablePayments_ events. Handles and AddHandler
    ''' name an event directly. Attaching to an event chosen by a string is possible only through
    ''' reflection, for example with EventInfo.AddEventHandler.
    ''' </summary>
    Public Event Payment_AvailableGateways_CurrentGatewayCompleted As Payment_AvailableGateways_CurrentGatewayCompletedEventHandler

    Public Event Payment_AvailablePayments_EnabledMethodsCompleted As Payment_AvailablePayments_EnabledMethodsCompletedEventHandler

    ''' <summary>
    ''' Two Catalog_ProductUpSell_ events here, with three more at the end of the event list, for
    ''' five in all, one for each Catalog_ProductUpSell_ callback field.
    ''' </summary>
    Public Event Catalog_ProductUpSell_Insert_MultipleCompleted As Catalog_ProductUpSell_Insert_MultipleCompletedEventHandler

    Public Event Catalog_ProductUpSell_DeleteByProductIdCompleted As Catalog_ProductUpSell_DeleteByProductIdCompletedEventHandler

    ''' <summary>
    ''' Six Catalog_ProductVolumeDiscount_ events. Raising an event while a SyncLock is held runs
    ''' every handler inside that lock. A handler that then waits on another thread needing the same
    ''' lock would block both threads.
    ''' </summary>
    Public Event Catalog_ProductVolumeDiscount_FindByBvinCompleted As Catalog_ProductVolumeDiscount_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductVolumeDiscount_FindByProductIdCompleted As Catalog_ProductVolumeDiscount_FindByProductIdCompletedEventHandler

    Public Event Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompleted As Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompletedEventHandler

    Public Event Catalog_ProductVolumeDiscount_InsertCompleted As Catalog_ProductVolumeDiscount_InsertCompletedEventHandler

    Public Event Catalog_ProductVolumeDiscount_UpdateCompleted As Catalog_ProductVolumeDiscount_UpdateCompletedEventHandler

    Public Event Catalog_ProductVolumeDiscount_DeleteCompleted As Catalog_ProductVolumeDiscount_DeleteCompletedEventHandler

    ''' <summary>
    ''' Four Catalog_WishList_ events. A handler may itself call code that raises another of these
    ''' events. That inner raise finishes before the outer handler continues.
    ''' </summary>
    Public Event Catalog_WishList_AddItemToListCompleted As Catalog_WishList_AddItemToListCompletedEventHandler

    Public Event Catalog_WishList_AddItemToList_ByAccountCompleted As Catalog_WishList_AddItemToList_ByAccountCompletedEventHandler

    Public Event Catalog_WishList_RemoveItemFromListCompleted As Catalog_WishList_RemoveItemFromListCompletedEventHandler

    Public Event Catalog_WishList_FindByUserBvinCompleted As Catalog_WishList_FindByUserBvinCompletedEventHandler

    ''' <summary>
    ''' Sixteen Contacts_Address_ events. Each event has its own handler list, so a raise of one
    ''' event never reaches handlers attached only to another, even within the same group.
    ''' </summary>
    Public Event Contacts_Address_IsValidCompleted As Contacts_Address_IsValidCompletedEventHandler

    Public Event Contacts_Address_IsEmptyCompleted As Contacts_Address_IsEmptyCompletedEventHandler

    Public Event Contacts_Address_ToHtmlStringCompleted As Contacts_Address_ToHtmlStringCompletedEventHandler

    Public Event Contacts_Address_WriteAddressListToXmlCompleted As Contacts_Address_WriteAddressListToXmlCompletedEventHandler

    Public Event Contacts_Address_WriteAddressListToXmlStringCompleted As Contacts_Address_WriteAddressListToXmlStringCompletedEventHandler

    Public Event Contacts_Address_ReadAddressesFromXmlCompleted As Contacts_Address_ReadAddressesFromXmlCompletedEventHandler

    Public Event Contacts_Address_ToXmlStringCompleted As Contacts_Address_ToXmlStringCompletedEventHandler

    Public Event Contacts_Address_FromXmlStringCompleted As Contacts_Address_FromXmlStringCompletedEventHandler

    Public Event Contacts_Address_EqualsCompleted As Contacts_Address_EqualsCompletedEventHandler

    Public Event Contacts_Address_IsEqualToCompleted As Contacts_Address_IsEqualToCompletedEventHandler

    Public Event Contacts_Address_CopyToCompleted As Contacts_Address_CopyToCompletedEventHandler

    Public Event Contacts_Address_FindByBvinCompleted As Contacts_Address_FindByBvinCompletedEventHandler

    Public Event Contacts_Address_InsertCompleted As Contacts_Address_InsertCompletedEventHandler

    Public Event Contacts_Address_UpdateCompleted As Contacts_Address_UpdateCompletedEventHandler

    Public Event Contacts_Address_DeleteCompleted As Contacts_Address_DeleteCompletedEventHandler

    Public Event Contacts_Address_FindByUserIdCompleted As Contacts_Address_FindByUserIdCompletedEventHandler

    ''' <summary>
    ''' Fourteen Contacts_Affiliate_ events. A handler that is an instance method of WebServices3
    ''' itself creates a reference from the object to itself, which does not on its own keep the
    ''' object alive.
    ''' </summary>
    Public Event Contacts_Affiliate_FindByBvinCompleted As Contacts_Affiliate_FindByBvinCompletedEventHandler

    Public Event Contacts_Affiliate_FindByReferralIdCompleted As Contacts_Affiliate_FindByReferralIdCompletedEventHandler

    Public Event Contacts_Affiliate_InsertCompleted As Contacts_Affiliate_InsertCompletedEventHandler

    Public Event Contacts_Affiliate_UpdateCompleted As Contacts_Affiliate_UpdateCompletedEventHandler

    Public Event Contacts_Affiliate_DeleteCompleted As Contacts_Affiliate_DeleteCompletedEventHandler

    Public Event Contacts_Affiliate_FindAllCompleted As Contacts_Affiliate_FindAllCompletedEventHandler

    Public Event Contacts_Affiliate_FindAllWithFilter_WithPagingCompleted As Contacts_Affiliate_FindAllWithFilter_WithPagingCompletedEventHandler

    Public Event Contacts_Affiliate_FindAllWithFilterCompleted As Contacts_Affiliate_FindAllWithFilterCompletedEventHandler

    Public Event Contacts_Affiliate_GetRowCountCompleted As Contacts_Affiliate_GetRowCountCompletedEventHandler

    Public Event Contacts_Affiliate_AddUserCompleted As Contacts_Affiliate_AddUserCompletedEventHandler

    Public Event Contacts_Affiliate_RemoveUserCompleted As Contacts_Affiliate_RemoveUserCompletedEventHandler

    Public Event Contacts_Affiliate_FindAssociatedUsersCompleted As Contacts_Affiliate_FindAssociatedUsersCompletedEventHandler

    Public Event Contacts_Affiliate_FindNotAssociatedUsersCompleted As Contacts_Affiliate_FindNotAssociatedUsersCompletedEventHandler

    Public Event Contacts_Affiliate_FindByUserIdCompleted As Contacts_Affiliate_FindByUserIdCompletedEventHandler

    ''' <summary>
    ''' Five Contacts_AffiliateQuestion_ events. The Contacts_ContactUsQuestion_ and
    ''' Membership_UserQuestion_ events use the same five endings but their own delegate types. One
    ''' handler can serve all three sets only if its signature fits each of those types.
    ''' </summary>
    Public Event Contacts_AffiliateQuestion_FindByBvinCompleted As Contacts_AffiliateQuestion_FindByBvinCompletedEventHandler

    Public Event Contacts_AffiliateQuestion_FindAllCompleted As Contacts_AffiliateQuestion_FindAllCompletedEventHandler

    Public Event Contacts_AffiliateQuestion_InsertCompleted As Contacts_AffiliateQuestion_InsertCompletedEventHandler

    Public Event Contacts_AffiliateQuestion_UpdateCompleted As Contacts_AffiliateQuestion_UpdateCompletedEventHandler

    Public Event Contacts_AffiliateQuestion_DeleteCompleted As Contacts_AffiliateQuestion_DeleteCompletedEventHandler

    Public Event Contacts_AffiliateReferral_InsertCompleted As Contacts_AffiliateReferral_InsertCompletedEventHandler

    Public Event Contacts_AffiliateReferral_FindByCriteriaCompleted As Contacts_AffiliateReferral_FindByCriteriaCompletedEventHandler

    Public Event Contacts_ContactUsQuestion_FindByBvinCompleted As Contacts_ContactUsQuestion_FindByBvinCompletedEventHandler

    Public Event Contacts_ContactUsQuestion_FindAllCompleted As Contacts_ContactUsQuestion_FindAllCompletedEventHandler

    Public Event Contacts_ContactUsQuestion_InsertCompleted As Contacts_ContactUsQuestion_InsertCompletedEventHandler

    Public Event Contacts_ContactUsQuestion_UpdateCompleted As Contacts_ContactUsQuestion_UpdateCompletedEventHandler

    Public Event Contacts_ContactUsQuestion_DeleteCompleted As Contacts_ContactUsQuestion_DeleteCompletedEventHandler

    ''' <summary>
    ''' Four Contacts_DropShipNotification_ events. When a WebServices3 object is held in a
    ''' WithEvents field, a Handles clause names the event as fieldName.EventName.
    ''' </summary>
    Public Event Contacts_DropShipNotification_FindByBvinCompleted As Contacts_DropShipNotification_FindByBvinCompletedEventHandler

    Public Event Contacts_DropShipNotification_InsertCompleted As Contacts_DropShipNotification_InsertCompletedEventHandler

    Public Event Contacts_DropShipNotification_UpdateCompleted As Contacts_DropShipNotification_UpdateCompletedEventHandler

    Public Event Contacts_DropShipNotification_DeleteCompleted As Contacts_DropShipNotification_DeleteCompletedEventHandler

    ''' <summary>
    ''' Eleven Contacts_MailingList_ events. A handler that attaches itself again while it runs is
    ''' called once more from the next raise, not a second time in the current one.
    ''' </summary>
    Public Event Contacts_MailingList_AddMembersCompleted As Contacts_MailingList_AddMembersCompletedEventHandler

    Public Event Contacts_MailingList_SendToListCompleted As Contacts_MailingList_SendToListCompletedEventHandler

    Public Event Contacts_MailingList_FindAllCompleted As Contacts_MailingList_FindAllCompletedEventHandler

    Public Event Contacts_MailingList_FindAllPublicCompleted As Contacts_MailingList_FindAllPublicCompletedEventHandler

    Public Event Contacts_MailingList_FindByBvinCompleted As Contacts_MailingList_FindByBvinCompletedEventHandler

    Public Event Contacts_MailingList_InsertCompleted As Contacts_MailingList_InsertCompletedEventHandler

    Public Event Contacts_MailingList_UpdateCompleted As Contacts_MailingList_UpdateCompletedEventHandler

    Public Event Contacts_MailingList_DeleteCompleted As Contacts_MailingList_DeleteCompletedEventHandler

    Public Event Contacts_MailingList_CheckMembershipCompleted As Contacts_MailingList_CheckMembershipCompletedEventHandler

    Public Event Contacts_MailingList_ExportToCommaDelimitedCompleted As Contacts_MailingList_ExportToCommaDelimitedCompletedEventHandler

    Public Event Contacts_MailingList_ImportFromCommaDelimitedCompleted As Contacts_MailingList_ImportFromCommaDelimitedCompletedEventHandler

    ''' <summary>
    ''' Seven Contacts_MailingListMember_ events. A class derived from WebServices3 can react to any
    ''' of these with Handles MyBase.EventName, the declarative form of attaching a handler to the
    ''' base class's event.
    ''' </summary>
    Public Event Contacts_MailingListMember_ReplacementTagsCompleted As Contacts_MailingListMember_ReplacementTagsCompletedEventHandler

    Public Event Contacts_MailingListMember_FindByBvinCompleted As Contacts_MailingListMember_FindByBvinCompletedEventHandler

    Public Event Contacts_MailingListMember_InsertCompleted As Contacts_MailingListMember_InsertCompletedEventHandler

    Public Event Contacts_MailingListMember_UpdateCompleted As Contacts_MailingListMember_UpdateCompletedEventHandler

    Public Event Contacts_MailingListMember_DeleteCompleted As Contacts_MailingListMember_DeleteCompletedEventHandler

    Public Event Contacts_MailingListMember_FindByListIdCompleted As Contacts_MailingListMember_FindByListIdCompletedEventHandler

    Public Event Contacts_MailingListMember_DeleteByEmailCompleted As Contacts_MailingListMember_DeleteByEmailCompletedEventHandler

    ''' <summary>
    ''' Fourteen Contacts_Manufacturer_ events, matching the fourteen Contacts_Manufacturer_
    ''' callback fields name for name.
    ''' </summary>
    Public Event Contacts_Manufacturer_FindByBvinCompleted As Contacts_Manufacturer_FindByBvinCompletedEventHandler

    Public Event Contacts_Manufacturer_InsertCompleted As Contacts_Manufacturer_InsertCompletedEventHandler

    Public Event Contacts_Manufacturer_UpdateCompleted As Contacts_Manufacturer_UpdateCompletedEventHandler

    Public Event Contacts_Manufacturer_DeleteCompleted As Contacts_Manufacturer_DeleteCompletedEventHandler

    Public Event Contacts_Manufacturer_FindAllCompleted As Contacts_Manufacturer_FindAllCompletedEventHandler

    Public Event Contacts_Manufacturer_FindAllWithFilterCompleted As Contacts_Manufacturer_FindAllWithFilterCompletedEventHandler

    Public Event Contacts_Manufacturer_FindAllWithFilter_WithPagingCompleted As Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEventHandler

    Public Event Contacts_Manufacturer_GetRowCountCompleted As Contacts_Manufacturer_GetRowCountCompletedEventHandler

    Public Event Contacts_Manufacturer_AddUserCompleted As Contacts_Manufacturer_AddUserCompletedEventHandler

    Public Event Contacts_Manufacturer_RemoveUserCompleted As Contacts_Manufacturer_RemoveUserCompletedEventHandler

    Public Event Contacts_Manufacturer_FindAssociatedUsersCompleted As Contacts_Manufacturer_FindAssociatedUsersCompletedEventHandler

    Public Event Contacts_Manufacturer_FindNotAssociatedUsersCompleted As Contacts_Manufacturer_FindNotAssociatedUsersCompletedEventHandler

    Public Event Contacts_Manufacturer_FindByUserIdCompleted As Contacts_Manufacturer_FindByUserIdCompletedEventHandler

    Public Event Contacts_Manufacturer_ReplacementTagsCompleted As Contacts_Manufacturer_ReplacementTagsCompletedEventHandler

    ''' <summary>
    ''' Five Contacts_PriceGroup_ events, one for each of its FindByBvin, FindAll, Insert, Update
    ''' and Delete callback fields.
    ''' </summary>
    Public Event Contacts_PriceGroup_FindByBvinCompleted As Contacts_PriceGroup_FindByBvinCompletedEventHandler

    Public Event Contacts_PriceGroup_FindAllCompleted As Contacts_PriceGroup_FindAllCompletedEventHandler

    Public Event Contacts_PriceGroup_InsertCompleted As Contacts_PriceGroup_InsertCompletedEventHandler

    Public Event Contacts_PriceGroup_UpdateCompleted As Contacts_PriceGroup_UpdateCompletedEventHandler

    Public Event Contacts_PriceGroup_DeleteCompleted As Contacts_PriceGroup_DeleteCompletedEventHandler

    ''' <summary>
    ''' Fourteen Contacts_Vendor_ events. Their endings and order repeat those of the
    ''' Contacts_Manufacturer_ events, so the two sets differ only in the middle segment.
    ''' </summary>
    Public Event Contacts_Vendor_FindByBvinCompleted As Contacts_Vendor_FindByBvinCompletedEventHandler

    Public Event Contacts_Vendor_InsertCompleted As Contacts_Vendor_InsertCompletedEventHandler

    Public Event Contacts_Vendor_UpdateCompleted As Contacts_Vendor_UpdateCompletedEventHandler

    Public Event Contacts_Vendor_DeleteCompleted As Contacts_Vendor_DeleteCompletedEventHandler

    Public Event Contacts_Vendor_FindAllCompleted As Contacts_Vendor_FindAllCompletedEventHandler

    Public Event Contacts_Vendor_FindAllWithFilterCompleted As Contacts_Vendor_FindAllWithFilterCompletedEventHandler

    Public Event Contacts_Vendor_FindAllWithFilter_WithPagingCompleted As Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEventHandler

    Public Event Contacts_Vendor_GetRowCountCompleted As Contacts_Vendor_GetRowCountCompletedEventHandler

    Public Event Contacts_Vendor_AddUserCompleted As Contacts_Vendor_AddUserCompletedEventHandler

    Public Event Contacts_Vendor_RemoveUserCompleted As Contacts_Vendor_RemoveUserCompletedEventHandler

    Public Event Contacts_Vendor_FindAssociatedUsersCompleted As Contacts_Vendor_FindAssociatedUsersCompletedEventHandler

    Public Event Contacts_Vendor_FindNotAssociatedUsersCompleted As Contacts_Vendor_FindNotAssociatedUsersCompletedEventHandler

    Public Event Contacts_Vendor_FindByUserIdCompleted As Contacts_Vendor_FindByUserIdCompletedEventHandler

    Public Event Contacts_Vendor_ReplacementTagsCompleted As Contacts_Vendor_ReplacementTagsCompletedEventHandler

    ''' <summary>
    ''' Six Content_ComponentSetting_ events. Handlers attached here are distinct from those on the
    ''' similarly named Datalayer_ComponentSettingsManager_ events, because each event keeps its own
    ''' list.
    ''' </summary>
    Public Event Content_ComponentSetting_FindAllByComponentIdCompleted As Content_ComponentSetting_FindAllByComponentIdCompletedEventHandler

    Public Event Content_ComponentSetting_FindSettingCompleted As Content_ComponentSetting_FindSettingCompletedEventHandler

    Public Event Content_ComponentSetting_SaveCompleted As Content_ComponentSetting_SaveCompletedEventHandler

    Public Event Content_ComponentSetting_DeleteByComponentIdCompleted As Content_ComponentSetting_DeleteByComponentIdCompletedEventHandler

    Public Event Content_ComponentSetting_CopyToCompleted As Content_ComponentSetting_CopyToCompletedEventHandler

    Public Event Content_ComponentSetting_CloneCompleted As Content_ComponentSetting_CloneCompletedEventHandler

    ''' <summary>
    ''' Twelve Content_ComponentSettingListItem_ events, including MoveUpCompleted and
    ''' MoveDownCompleted, two of the fourteen move events spread over seven groups.
    ''' </summary>
    Public Event Content_ComponentSettingListItem_FindByBvinCompleted As Content_ComponentSettingListItem_FindByBvinCompletedEventHandler

    Public Event Content_ComponentSettingListItem_InsertCompleted As Content_ComponentSettingListItem_InsertCompletedEventHandler

    Public Event Content_ComponentSettingListItem_UpdateCompleted As Content_ComponentSettingListItem_UpdateCompletedEventHandler

    Public Event Content_ComponentSettingListItem_FindByListNameCompleted As Content_ComponentSettingListItem_FindByListNameCompletedEventHandler

    Public Event Content_ComponentSettingListItem_FindByComponentIdCompleted As Content_ComponentSettingListItem_FindByComponentIdCompletedEventHandler

    Public Event Content_ComponentSettingListItem_UpdateSortOrderCompleted As Content_ComponentSettingListItem_UpdateSortOrderCompletedEventHandler

    Public Event Content_ComponentSettingListItem_DeleteCompleted As Content_ComponentSettingListItem_DeleteCompletedEventHandler

    Public Event Content_ComponentSettingListItem_DeleteSettingListCompleted As Content_ComponentSettingListItem_DeleteSettingListCompletedEventHandler

    Public Event Content_ComponentSettingListItem_CloneCompleted As Content_ComponentSettingListItem_CloneCompletedEventHandler

    Public Event Content_ComponentSettingListItem_MoveUpCompleted As Content_ComponentSettingListItem_MoveUpCompletedEventHandler

    Public Event Content_ComponentSettingListItem_MoveDownCompleted As Content_ComponentSettingListItem_MoveDownCompletedEventHandler

    Public Event Content_ComponentSettingListItem_CopyToCompleted As Content_ComponentSettingListItem_CopyToCompletedEventHandler

    ''' <summary>
    ''' Ten Content_ContentBlock_ events, matching its ten callback fields.
    ''' </summary>
    Public Event Content_ContentBlock_FindByBvinCompleted As Content_ContentBlock_FindByBvinCompletedEventHandler

    Public Event Content_ContentBlock_InsertCompleted As Content_ContentBlock_InsertCompletedEventHandler

    Public Event Content_ContentBlock_UpdateCompleted As Content_ContentBlock_UpdateCompletedEventHandler

    Public Event Content_ContentBlock_FindByColumnIdCompleted As Content_ContentBlock_FindByColumnIdCompletedEventHandler

    Public Event Content_ContentBlock_DeleteCompleted As Content_ContentBlock_DeleteCompletedEventHandler

    Public Event Content_ContentBlock_UpdateSortOrderCompleted As Content_ContentBlock_UpdateSortOrderCompletedEventHandler

    Public Event Content_ContentBlock_MoveUpCompleted As Content_ContentBlock_MoveUpCompletedEventHandler

    Public Event Content_ContentBlock_MoveDownCompleted As Content_ContentBlock_MoveDownCompletedEventHandler

    Public Event Content_ContentBlock_MoveToColumnCompleted As Content_ContentBlock_MoveToColumnCompletedEventHandler

    Public Event Content_ContentBlock_CopyToColumnCompleted As Content_ContentBlock_CopyToColumnCompletedEventHandler

    ''' <summary>
    ''' Nine Content_ContentColumn_ events, matching its nine callback fields.
    ''' </summary>
    Public Event Content_ContentColumn_AddBlocksCompleted As Content_ContentColumn_AddBlocksCompletedEventHandler

    Public Event Content_ContentColumn_FindByBvinCompleted As Content_ContentColumn_FindByBvinCompletedEventHandler

    Public Event Content_ContentColumn_FindByDisplayNameCompleted As Content_ContentColumn_FindByDisplayNameCompletedEventHandler

    Public Event Content_ContentColumn_InsertCompleted As Content_ContentColumn_InsertCompletedEventHandler

    Public Event Content_ContentColumn_UpdateCompleted As Content_ContentColumn_UpdateCompletedEventHandler

    Public Event Content_ContentColumn_DeleteCompleted As Content_ContentColumn_DeleteCompletedEventHandler

    Public Event Content_ContentColumn_FindAllCompleted As Content_ContentColumn_FindAllCompletedEventHandler

    Public Event Content_ContentColumn_CopyAllBlocksToCompleted As Content_ContentColumn_CopyAllBlocksToCompletedEventHandler

    Public Event Content_ContentColumn_CloneCompleted As Content_ContentColumn_CloneCompletedEventHandler

    ''' <summary>
    ''' Eight Content_Country_ events. As with the fields, only the letter r keeps these event names
    ''' apart from the Content_County_ events that follow.
    ''' </summary>
    Public Event Content_Country_AddRegionsCompleted As Content_Country_AddRegionsCompletedEventHandler

    Public Event Content_Country_FindByBvinCompleted As Content_Country_FindByBvinCompletedEventHandler

    Public Event Content_Country_InsertCompleted As Content_Country_InsertCompletedEventHandler

    Public Event Content_Country_UpdateCompleted As Content_Country_UpdateCompletedEventHandler

    Public Event Content_Country_DeleteCompleted As Content_Country_DeleteCompletedEventHandler

    Public Event Content_Country_FindActiveCompleted As Content_Country_FindActiveCompletedEventHandler

    Public Event Content_Country_FindAllCompleted As Content_Country_FindAllCompletedEventHandler

    Public Event Content_Country_FindByISOCodeCompleted As Content_Country_FindByISOCodeCompletedEventHandler

    ''' <summary>
    ''' Five Content_County_ events, matching its five callback fields.
    ''' </summary>
    Public Event Content_County_FindByBvinCompleted As Content_County_FindByBvinCompletedEventHandler

    Public Event Content_County_InsertCompleted As Content_County_InsertCompletedEventHandler

    Public Event Content_County_UpdateCompleted As Content_County_UpdateCompletedEventHandler

    Public Event Content_County_DeleteCompleted As Content_County_DeleteCompletedEventHandler

    Public Event Content_County_FindByRegionCompleted As Content_County_FindByRegionCompletedEventHandler

    ''' <summary>
    ''' Five Content_CustomPage_ events, matching its five callback fields.
    ''' </summary>
    Public Event Content_CustomPage_FindByBvinCompleted As Content_CustomPage_FindByBvinCompletedEventHandler

    Public Event Content_CustomPage_InsertCompleted As Content_CustomPage_InsertCompletedEventHandler

    Public Event Content_CustomPage_UpdateCompleted As Content_CustomPage_UpdateCompletedEventHandler

    Public Event Content_CustomPage_DeleteCompleted As Content_CustomPage_DeleteCompletedEventHandler

    Public Event Content_CustomPage_FindAllCompleted As Content_CustomPage_FindAllCompletedEventHandler

    ''' <summary>
    ''' Eleven Content_CustomUrl_ events. FindAllCompleted, FindAll_WithPagingCompleted and
    ''' FindAllPublicCompleted are three separate events, each with its own handler list.
    ''' </summary>
    Public Event Content_CustomUrl_FindByBvinCompleted As Content_CustomUrl_FindByBvinCompletedEventHandler

    Public Event Content_CustomUrl_FindByRequestedUrlCompleted As Content_CustomUrl_FindByRequestedUrlCompletedEventHandler

    Public Event Content_CustomUrl_FindByRedirectToUrlCompleted As Content_CustomUrl_FindByRedirectToUrlCompletedEventHandler

    Public Event Content_CustomUrl_FindBySystemDataCompleted As Content_CustomUrl_FindBySystemDataCompletedEventHandler

    Public Event Content_CustomUrl_InsertCompleted As Content_CustomUrl_InsertCompletedEventHandler

    Public Event Content_CustomUrl_UpdateCompleted As Content_CustomUrl_UpdateCompletedEventHandler

    Public Event Content_CustomUrl_DeleteCompleted As Content_CustomUrl_DeleteCompletedEventHandler

    Public Event Content_CustomUrl_FindAllCompleted As Content_CustomUrl_FindAllCompletedEventHandler

    Public Event Content_CustomUrl_FindAll_WithPagingCompleted As Content_CustomUrl_FindAll_WithPagingCompletedEventHandler

    Public Event Content_CustomUrl_GetRowCountCompleted As Content_CustomUrl_GetRowCountCompletedEventHandler

    Public Event Content_CustomUrl_FindAllPublicCompleted As Content_CustomUrl_FindAllPublicCompletedEventHandler

    ''' <summary>
    ''' Twenty-two Content_EmailTemplate_ events. The sixteen ReplacedSubject and ReplacedBody
    ''' events, eight of each, have separate handler lists, so one handler attached to a plain form
    ''' hears nothing from the _With forms.
    ''' </summary>
    Public Event Content_EmailTemplate_ReplacementTagsCompleted As Content_EmailTemplate_ReplacementTagsCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubjectCompleted As Content_EmailTemplate_ReplacedSubjectCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithProductCompleted As Content_EmailTemplate_ReplacedSubject_WithProductCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithOrderCompleted As Content_EmailTemplate_ReplacedSubject_WithOrderCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithVendorCompleted As Content_EmailTemplate_ReplacedSubject_WithVendorCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithUserCompleted As Content_EmailTemplate_ReplacedSubject_WithUserCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompleted As Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithRmaCompleted As Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompleted As Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBodyCompleted As Content_EmailTemplate_ReplacedBodyCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithProductCompleted As Content_EmailTemplate_ReplacedBody_WithProductCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithOrderCompleted As Content_EmailTemplate_ReplacedBody_WithOrderCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithVendorCompleted As Content_EmailTemplate_ReplacedBody_WithVendorCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithUserCompleted As Content_EmailTemplate_ReplacedBody_WithUserCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompleted As Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithRmaCompleted As Content_EmailTemplate_ReplacedBody_WithRmaCompletedEventHandler

    Public Event Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompleted As Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEventHandler

    Public Event Content_EmailTemplate_FindByBvinCompleted As Content_EmailTemplate_FindByBvinCompletedEventHandler

    Public Event Content_EmailTemplate_InsertCompleted As Content_EmailTemplate_InsertCompletedEventHandler

    Public Event Content_EmailTemplate_UpdateCompleted As Content_EmailTemplate_UpdateCompletedEventHandler

    Public Event Content_EmailTemplate_DeleteCompleted As Content_EmailTemplate_DeleteCompletedEventHandler

    Public Event Content_EmailTemplate_FindAllCompleted As Content_EmailTemplate_FindAllCompletedEventHandler

    ''' <summary>
    ''' One Content_EmailTemplateTag_ event, outside the twenty-two Content_EmailTemplate_ events.
    ''' </summary>
    Public Event Content_EmailTemplateTag_ReplaceTagsCompleted As Content_EmailTemplateTag_ReplaceTagsCompletedEventHandler

    ''' <summary>
    ''' Sixteen Content_ModuleController_ events, each named Find followed by its own ending.
    ''' </summary>
    Public Event Content_ModuleController_FindCategoryTemplatesCompleted As Content_ModuleController_FindCategoryTemplatesCompletedEventHandler

    Public Event Content_ModuleController_FindCategoryTemplateEditorsCompleted As Content_ModuleController_FindCategoryTemplateEditorsCompletedEventHandler

    Public Event Content_ModuleController_FindContentBlocksCompleted As Content_ModuleController_FindContentBlocksCompletedEventHandler

    Public Event Content_ModuleController_FindReportsCompleted As Content_ModuleController_FindReportsCompletedEventHandler

    Public Event Content_ModuleController_FindProductTemplatesCompleted As Content_ModuleController_FindProductTemplatesCompletedEventHandler

    Public Event Content_ModuleController_FindThemesCompleted As Content_ModuleController_FindThemesCompletedEventHandler

    Public Event Content_ModuleController_FindProductTaskEditorCompleted As Content_ModuleController_FindProductTaskEditorCompletedEventHandler

    Public Event Content_ModuleController_FindOrderTaskEditorCompleted As Content_ModuleController_FindOrderTaskEditorCompletedEventHandler

    Public Event Content_ModuleController_FindOffersCompleted As Content_ModuleController_FindOffersCompletedEventHandler

    Public Event Content_ModuleController_FindCategoryTemplatePreviewImageCompleted As Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEventHandler

    Public Event Content_ModuleController_FindProductTemplatePreviewImageCompleted As Content_ModuleController_FindProductTemplatePreviewImageCompletedEventHandler

    Public Event Content_ModuleController_FindThemePreviewImageCompleted As Content_ModuleController_FindThemePreviewImageCompletedEventHandler

    Public Event Content_ModuleController_FindProductChoicesCompleted As Content_ModuleController_FindProductChoicesCompletedEventHandler

    Public Event Content_ModuleController_FindProductInputsCompleted As Content_ModuleController_FindProductInputsCompletedEventHandler

    Public Event Content_ModuleController_FindCheckoutsCompleted As Content_ModuleController_FindCheckoutsCompletedEventHandler

    Public Event Content_ModuleController_FindEditorsCompleted As Content_ModuleController_FindEditorsCompletedEventHandler

    ''' <summary>
    ''' Five Content_Policy_ events, matching its five callback fields.
    ''' </summary>
    Public Event Content_Policy_FindByBvinCompleted As Content_Policy_FindByBvinCompletedEventHandler

    Public Event Content_Policy_InsertCompleted As Content_Policy_InsertCompletedEventHandler

    Public Event Content_Policy_UpdateCompleted As Content_Policy_UpdateCompletedEventHandler

    Public Event Content_Policy_DeleteCompleted As Content_Policy_DeleteCompletedEventHandler

    Public Event Content_Policy_FindAllCompleted As Content_Policy_FindAllCompletedEventHandler

    ''' <summary>
    ''' Eight Content_PolicyBlock_ events, matching its eight callback fields.
    ''' </summary>
    Public Event Content_PolicyBlock_FindByBvinCompleted As Content_PolicyBlock_FindByBvinCompletedEventHandler

    Public Event Content_PolicyBlock_InsertCompleted As Content_PolicyBlock_InsertCompletedEventHandler

    Public Event Content_PolicyBlock_UpdateCompleted As Content_PolicyBlock_UpdateCompletedEventHandler

    Public Event Content_PolicyBlock_DeleteCompleted As Content_PolicyBlock_DeleteCompletedEventHandler

    Public Event Content_PolicyBlock_FindByPolicyIdCompleted As Content_PolicyBlock_FindByPolicyIdCompletedEventHandler

    Public Event Content_PolicyBlock_UpdateSortOrderCompleted As Content_PolicyBlock_UpdateSortOrderCompletedEventHandler

    Public Event Content_PolicyBlock_MoveUpCompleted As Content_PolicyBlock_MoveUpCompletedEventHandler

    Public Event Content_PolicyBlock_MoveDownCompleted As Content_PolicyBlock_MoveDownCompletedEventHandler

    ''' <summary>
    ''' Seven Content_PrintTemplate_ events, matching its seven callback fields.
    ''' </summary>
    Public Event Content_PrintTemplate_ReplacementTagsCompleted As Content_PrintTemplate_ReplacementTagsCompletedEventHandler

    Public Event Content_PrintTemplate_ReplacedTemplateCompleted As Content_PrintTemplate_ReplacedTemplateCompletedEventHandler

    Public Event Content_PrintTemplate_FindByBvinCompleted As Content_PrintTemplate_FindByBvinCompletedEventHandler

    Public Event Content_PrintTemplate_InsertCompleted As Content_PrintTemplate_InsertCompletedEventHandler

    Public Event Content_PrintTemplate_UpdateCompleted As Content_PrintTemplate_UpdateCompletedEventHandler

    Public Event Content_PrintTemplate_DeleteCompleted As Content_PrintTemplate_DeleteCompletedEventHandler

    Public Event Content_PrintTemplate_FindAllCompleted As Content_PrintTemplate_FindAllCompletedEventHandler

    ''' <summary>
    ''' Six Content_Region_ events, matching its six callback fields.
    ''' </summary>
    Public Event Content_Region_AddCountiesCompleted As Content_Region_AddCountiesCompletedEventHandler

    Public Event Content_Region_FindByBvinCompleted As Content_Region_FindByBvinCompletedEventHandler

    Public Event Content_Region_InsertCompleted As Content_Region_InsertCompletedEventHandler

    Public Event Content_Region_UpdateCompleted As Content_Region_UpdateCompletedEventHandler

    Public Event Content_Region_DeleteCompleted As Content_Region_DeleteCompletedEventHandler

    Public Event Content_Region_FindByCountryCompleted As Content_Region_FindByCountryCompletedEventHandler

    ''' <summary>
    ''' Four Content_SiteTerms_ events, each ending in TermCompleted.
    ''' </summary>
    Public Event Content_SiteTerms_GetTermCompleted As Content_SiteTerms_GetTermCompletedEventHandler

    Public Event Content_SiteTerms_CreateNewTermCompleted As Content_SiteTerms_CreateNewTermCompletedEventHandler

    Public Event Content_SiteTerms_UpdateTermCompleted As Content_SiteTerms_UpdateTermCompletedEventHandler

    Public Event Content_SiteTerms_DeleteTermCompleted As Content_SiteTerms_DeleteTermCompletedEventHandler

    ''' <summary>
    ''' Seven Utilities_Cryptography_ events with four-segment names: two for Base64, two for
    ''' MD5Encryption and three for TripleDesEncryption.
    ''' </summary>
    Public Event Utilities_Cryptography_Base64_ConvertToBase64Completed As Utilities_Cryptography_Base64_ConvertToBase64CompletedEventHandler

    Public Event Utilities_Cryptography_Base64_ConvertFromBase64Completed As Utilities_Cryptography_Base64_ConvertFromBase64CompletedEventHandler

    Public Event Utilities_Cryptography_MD5Encryption_EncodeCompleted As Utilities_Cryptography_MD5Encryption_EncodeCompletedEventHandler

    Public Event Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompleted As Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompletedEventHandler

    Public Event Utilities_Cryptography_TripleDesEncryption_EncodeCompleted As Utilities_Cryptography_TripleDesEncryption_EncodeCompletedEventHandler

    Public Event Utilities_Cryptography_TripleDesEncryption_DecodeCompleted As Utilities_Cryptography_TripleDesEncryption_DecodeCompletedEventHandler

    Public Event Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompleted As Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompletedEventHandler

    ''' <summary>
    ''' The rest of the Datalayer_ComponentSettingsManager events are declared here. Each one
    ''' pairs by name with its field of the same operation name plus "OperationCompleted". That
    ''' pairing is only a naming convention that the compiler does not check.
    ''' </summary>
    Public Event Datalayer_ComponentSettingsManager_GetSettingCompleted As Datalayer_ComponentSettingsManager_GetSettingCompletedEventHandler

    ''' <summary>
    ''' With GetSettingCompleted above, these make four Datalayer_ComponentSettingsManager_ events
    ''' declared apart from the other twenty-one, matching the four callback fields declared apart
    ''' in the same way.
    ''' </summary>
    Public Event Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompleted As Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_SettingExistsCompleted As Datalayer_ComponentSettingsManager_SettingExistsCompletedEventHandler

    Public Event Datalayer_ComponentSettingsManager_GetAllSettingsCompleted As Datalayer_ComponentSettingsManager_GetAllSettingsCompletedEventHandler

    ''' <summary>
    ''' LoginCompleted follows the same rules as the other events. Raising it with no handler
    ''' attached has no effect, and handlers added later do not see earlier raises.
    ''' </summary>
    Public Event LoginCompleted As LoginCompletedEventHandler

    ''' <summary>
    ''' Three BusinessRules_AvailableProcessors_ events, matching its three callback fields.
    ''' </summary>
    Public Event BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompleted As BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompletedEventHandler

    Public Event BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompleted As BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompletedEventHandler

    Public Event BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompleted As BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompletedEventHandler

    ''' <summary>
    ''' Ten BusinessRules_Workflow_ events. RunCompleted, RunByBvinCompleted and RunByNameCompleted
    ''' are separate events, each with its own handler list.
    ''' </summary>
    Public Event BusinessRules_Workflow_RunCompleted As BusinessRules_Workflow_RunCompletedEventHandler

    Public Event BusinessRules_Workflow_RunByBvinCompleted As BusinessRules_Workflow_RunByBvinCompletedEventHandler

    Public Event BusinessRules_Workflow_RunByNameCompleted As BusinessRules_Workflow_RunByNameCompletedEventHandler

    Public Event BusinessRules_Workflow_FindByWorkflowTypeCompleted As BusinessRules_Workflow_FindByWorkflowTypeCompletedEventHandler

    Public Event BusinessRules_Workflow_FindByBvinCompleted As BusinessRules_Workflow_FindByBvinCompletedEventHandler

    Public Event BusinessRules_Workflow_FindByNameCompleted As BusinessRules_Workflow_FindByNameCompletedEventHandler

    Public Event BusinessRules_Workflow_InsertCompleted As BusinessRules_Workflow_InsertCompletedEventHandler

    Public Event BusinessRules_Workflow_UpdateCompleted As BusinessRules_Workflow_UpdateCompletedEventHandler

    Public Event BusinessRules_Workflow_DeleteCompleted As BusinessRules_Workflow_DeleteCompletedEventHandler

    Public Event BusinessRules_Workflow_FindAllCompleted As BusinessRules_Workflow_FindAllCompletedEventHandler

    ''' <summary>
    ''' The case-insensitive name rule applies here too. The hidden fields
    ''' BusinessRules_WorkFlowStep_MoveUpCompletedEvent and similar must stay distinct from
    ''' every other member name, ignoring case.
    ''' </summary>
    Public Event BusinessRules_WorkFlowStep_MoveUpCompleted As BusinessRules_WorkFlowStep_MoveUpCompletedEventHandler

    ''' <summary>
    ''' With MoveUpCompleted above, seven BusinessRules_WorkFlowStep_ events, matching its seven
    ''' callback fields.
    ''' </summary>
    Public Event BusinessRules_WorkFlowStep_MoveDownCompleted As BusinessRules_WorkFlowStep_MoveDownCompletedEventHandler

    Public Event BusinessRules_WorkFlowStep_FindByBvinCompleted As BusinessRules_WorkFlowStep_FindByBvinCompletedEventHandler

    Public Event BusinessRules_WorkFlowStep_InsertCompleted As BusinessRules_WorkFlowStep_InsertCompletedEventHandler

    Public Event BusinessRules_WorkFlowStep_UpdateCompleted As BusinessRules_WorkFlowStep_UpdateCompletedEventHandler

    Public Event BusinessRules_WorkFlowStep_FindByWorkFlowIdCompleted As BusinessRules_WorkFlowStep_FindByWorkFlowIdCompletedEventHandler

    Public Event BusinessRules_WorkFlowStep_DeleteCompleted As BusinessRules_WorkFlowStep_DeleteCompletedEventHandler

    ''' <summary>
    ''' Twenty-eight Catalog_Category_ events. Each of the four suffix-only pairs among the fields
    ''' is also a pair of separate events here.
    ''' </summary>
    Public Event Catalog_Category_FindByBvinCompleted As Catalog_Category_FindByBvinCompletedEventHandler

    Public Event Catalog_Category_InsertCompleted As Catalog_Category_InsertCompletedEventHandler

    Public Event Catalog_Category_UpdateCompleted As Catalog_Category_UpdateCompletedEventHandler

    Public Event Catalog_Category_DeleteCompleted As Catalog_Category_DeleteCompletedEventHandler

    Public Event Catalog_Category_DeleteAllCompleted As Catalog_Category_DeleteAllCompletedEventHandler

    Public Event Catalog_Category_DeleteAllAssociatedProductsCompleted As Catalog_Category_DeleteAllAssociatedProductsCompletedEventHandler

    Public Event Catalog_Category_FindAllCompleted As Catalog_Category_FindAllCompletedEventHandler

    Public Event Catalog_Category_FindChildrenCompleted As Catalog_Category_FindChildrenCompletedEventHandler

    Public Event Catalog_Category_FindChildren_WithPagingCompleted As Catalog_Category_FindChildren_WithPagingCompletedEventHandler

    Public Event Catalog_Category_FindNeighborsCompleted As Catalog_Category_FindNeighborsCompletedEventHandler

    Public Event Catalog_Category_GetRowCountCompleted As Catalog_Category_GetRowCountCompletedEventHandler

    Public Event Catalog_Category_FindMenuCategoriesCompleted As Catalog_Category_FindMenuCategoriesCompletedEventHandler

    Public Event Catalog_Category_AddProductCompleted As Catalog_Category_AddProductCompletedEventHandler

    Public Event Catalog_Category_RemoveProductCompleted As Catalog_Category_RemoveProductCompletedEventHandler

    Public Event Catalog_Category_RemoveProductFromAllCompleted As Catalog_Category_RemoveProductFromAllCompletedEventHandler

    Public Event Catalog_Category_FindByTypeCompleted As Catalog_Category_FindByTypeCompletedEventHandler

    Public Event Catalog_Category_MoveUpCompleted As Catalog_Category_MoveUpCompletedEventHandler

    Public Event Catalog_Category_MoveDownCompleted As Catalog_Category_MoveDownCompletedEventHandler

    Public Event Catalog_Category_MoveProductUpCompleted As Catalog_Category_MoveProductUpCompletedEventHandler

    Public Event Catalog_Category_MoveProductDownCompleted As Catalog_Category_MoveProductDownCompletedEventHandler

    Public Event Catalog_Category_FindParentsToRootCompleted As Catalog_Category_FindParentsToRootCompletedEventHandler

    Public Event Catalog_Category_ListFullTreeWithIndentsCompleted As Catalog_Category_ListFullTreeWithIndentsCompletedEventHandler

    Public Event Catalog_Category_FindAllProductsCompleted As Catalog_Category_FindAllProductsCompletedEventHandler

    Public Event Catalog_Category_FindAllProducts_WithPagingCompleted As Catalog_Category_FindAllProducts_WithPagingCompletedEventHandler

    Public Event Catalog_Category_GetRowCount_WithInactiveOptionCompleted As Catalog_Category_GetRowCount_WithInactiveOptionCompletedEventHandler

    Public Event Catalog_Category_RegenerateDynamicCategories_WithStateCompleted As Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEventHandler

    Public Event Catalog_Category_RegenerateDynamicCategoriesCompleted As Catalog_Category_RegenerateDynamicCategoriesCompletedEventHandler

    Public Event Catalog_Category_CategoryNameExistsCompleted As Catalog_Category_CategoryNameExistsCompletedEventHandler

    ''' <summary>
    ''' Twelve Catalog_GiftCertificate_ events, matching its twelve callback fields.
    ''' </summary>
    Public Event Catalog_GiftCertificate_FindByBvinCompleted As Catalog_GiftCertificate_FindByBvinCompletedEventHandler

    Public Event Catalog_GiftCertificate_FindByCertificateCodeCompleted As Catalog_GiftCertificate_FindByCertificateCodeCompletedEventHandler

    Public Event Catalog_GiftCertificate_FindByLineItemCompleted As Catalog_GiftCertificate_FindByLineItemCompletedEventHandler

    Public Event Catalog_GiftCertificate_FindAllCompleted As Catalog_GiftCertificate_FindAllCompletedEventHandler

    Public Event Catalog_GiftCertificate_FindAll_WithPagingCompleted As Catalog_GiftCertificate_FindAll_WithPagingCompletedEventHandler

    Public Event Catalog_GiftCertificate_GetRowCountCompleted As Catalog_GiftCertificate_GetRowCountCompletedEventHandler

    Public Event Catalog_GiftCertificate_InsertCompleted As Catalog_GiftCertificate_InsertCompletedEventHandler

    Public Event Catalog_GiftCertificate_UpdateCompleted As Catalog_GiftCertificate_UpdateCompletedEventHandler

    Public Event Catalog_GiftCertificate_DeleteCompleted As Catalog_GiftCertificate_DeleteCompletedEventHandler

    Public Event Catalog_GiftCertificate_DecreaseAmountCompleted As Catalog_GiftCertificate_DecreaseAmountCompletedEventHandler

    Public Event Catalog_GiftCertificate_IncreaseAmountCompleted As Catalog_GiftCertificate_IncreaseAmountCompletedEventHandler

    Public Event Catalog_GiftCertificate_ReplacementTagsCompleted As Catalog_GiftCertificate_ReplacementTagsCompletedEventHandler

    ''' <summary>
    ''' Fifty-five Catalog_InternalProduct_ events, the second-largest set after Orders_Order_. A
    ''' handler attached to FindByBvinCompleted hears nothing from FindByBvin_WithCacheCompleted or
    ''' FindByBvin_WithCacheAndCloneCompleted.
    ''' </summary>
    Public Event Catalog_InternalProduct_Equals1Completed As Catalog_InternalProduct_Equals1CompletedEventHandler

    Public Event Catalog_InternalProduct_AddProductInput_HtmlCompleted As Catalog_InternalProduct_AddProductInput_HtmlCompletedEventHandler

    Public Event Catalog_InternalProduct_AddProductInput_TextAreaCompleted As Catalog_InternalProduct_AddProductInput_TextAreaCompletedEventHandler

    Public Event Catalog_InternalProduct_AddProductInputCompleted As Catalog_InternalProduct_AddProductInputCompletedEventHandler

    Public Event Catalog_InternalProduct_AddProductChoiceCompleted As Catalog_InternalProduct_AddProductChoiceCompletedEventHandler

    Public Event Catalog_InternalProduct_AddProductModifierCompleted As Catalog_InternalProduct_AddProductModifierCompletedEventHandler

    Public Event Catalog_InternalProduct_ChoiceCombinationInsertedCompleted As Catalog_InternalProduct_ChoiceCombinationInsertedCompletedEventHandler

    Public Event Catalog_InternalProduct_ChoiceInputInsertedCompleted As Catalog_InternalProduct_ChoiceInputInsertedCompletedEventHandler

    Public Event Catalog_InternalProduct_ChoiceInputDeletedCompleted As Catalog_InternalProduct_ChoiceInputDeletedCompletedEventHandler

    Public Event Catalog_InternalProduct_ChoiceInputRemovedCompleted As Catalog_InternalProduct_ChoiceInputRemovedCompletedEventHandler

    Public Event Catalog_InternalProduct_AddAdditionalImagesCompleted As Catalog_InternalProduct_AddAdditionalImagesCompletedEventHandler

    Public Event Catalog_InternalProduct_GetChoicesCompleted As Catalog_InternalProduct_GetChoicesCompletedEventHandler

    Public Event Catalog_InternalProduct_GetInputsCompleted As Catalog_InternalProduct_GetInputsCompletedEventHandler

    Public Event Catalog_InternalProduct_GetUpSellsCompleted As Catalog_InternalProduct_GetUpSellsCompletedEventHandler

    Public Event Catalog_InternalProduct_GetUpSellCountCompleted As Catalog_InternalProduct_GetUpSellCountCompletedEventHandler

    Public Event Catalog_InternalProduct_GetCrossSellCountCompleted As Catalog_InternalProduct_GetCrossSellCountCompletedEventHandler

    Public Event Catalog_InternalProduct_CrossSellsCompleted As Catalog_InternalProduct_CrossSellsCompletedEventHandler

    Public Event Catalog_InternalProduct_SearchByComplexPhraseCompleted As Catalog_InternalProduct_SearchByComplexPhraseCompletedEventHandler

    Public Event Catalog_InternalProduct_CreateCombinationsCompleted As Catalog_InternalProduct_CreateCombinationsCompletedEventHandler

    Public Event Catalog_InternalProduct_GetChoiceCombinationForChoicesCompleted As Catalog_InternalProduct_GetChoiceCombinationForChoicesCompletedEventHandler

    Public Event Catalog_InternalProduct_GetProductChoiceAndInputTypesCompleted As Catalog_InternalProduct_GetProductChoiceAndInputTypesCompletedEventHandler

    Public Event Catalog_InternalProduct_GenerateGiftCertificateCodeCompleted As Catalog_InternalProduct_GenerateGiftCertificateCodeCompletedEventHandler

    Public Event Catalog_InternalProduct_GetCombinationProductsCompleted As Catalog_InternalProduct_GetCombinationProductsCompletedEventHandler

    Public Event Catalog_InternalProduct_ShallowCopyCompleted As Catalog_InternalProduct_ShallowCopyCompletedEventHandler

    Public Event Catalog_InternalProduct_Clone_WithOptionsCompleted As Catalog_InternalProduct_Clone_WithOptionsCompletedEventHandler

    Public Event Catalog_InternalProduct_CloneCompleted As Catalog_InternalProduct_CloneCompletedEventHandler

    Public Event Catalog_InternalProduct_ReplacementTagsCompleted As Catalog_InternalProduct_ReplacementTagsCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByBvinCompleted As Catalog_InternalProduct_FindByBvinCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByBvin_WithCacheCompleted As Catalog_InternalProduct_FindByBvin_WithCacheCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompleted As Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEventHandler

    Public Event Catalog_InternalProduct_InsertCompleted As Catalog_InternalProduct_InsertCompletedEventHandler

    Public Event Catalog_InternalProduct_UpdateCompleted As Catalog_InternalProduct_UpdateCompletedEventHandler

    Public Event Catalog_InternalProduct_DeleteCompleted As Catalog_InternalProduct_DeleteCompletedEventHandler

    Public Event Catalog_InternalProduct_DeleteAllCompleted As Catalog_InternalProduct_DeleteAllCompletedEventHandler

    Public Event Catalog_InternalProduct_FindAllCompleted As Catalog_InternalProduct_FindAllCompletedEventHandler

    Public Event Catalog_InternalProduct_FindAll_WithPagingCompleted As Catalog_InternalProduct_FindAll_WithPagingCompletedEventHandler

    Public Event Catalog_InternalProduct_FindCountByCategoryIdCompleted As Catalog_InternalProduct_FindCountByCategoryIdCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByCategoryIdCompleted As Catalog_InternalProduct_FindByCategoryIdCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByCartCompleted As Catalog_InternalProduct_FindByCartCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByOrderCompleted As Catalog_InternalProduct_FindByOrderCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByCriteria_WithPagingCompleted As Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByCriteriaCompleted As Catalog_InternalProduct_FindByCriteriaCompletedEventHandler

    Public Event Catalog_InternalProduct_FindBySkuCompleted As Catalog_InternalProduct_FindBySkuCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByChoiceIdLightCompleted As Catalog_InternalProduct_FindByChoiceIdLightCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByChoiceIdFullCompleted As Catalog_InternalProduct_FindByChoiceIdFullCompletedEventHandler

    Public Event Catalog_InternalProduct_FindTotalProductsOrderedCompleted As Catalog_InternalProduct_FindTotalProductsOrderedCompletedEventHandler

    Public Event Catalog_InternalProduct_SetPropertyValueCompleted As Catalog_InternalProduct_SetPropertyValueCompletedEventHandler

    Public Event Catalog_InternalProduct_ClearPropertyValuesCompleted As Catalog_InternalProduct_ClearPropertyValuesCompletedEventHandler

    Public Event Catalog_InternalProduct_GetPropertyValueCompleted As Catalog_InternalProduct_GetPropertyValueCompletedEventHandler

    Public Event Catalog_InternalProduct_FindByAssociatedFileCompleted As Catalog_InternalProduct_FindByAssociatedFileCompletedEventHandler

    Public Event Catalog_InternalProduct_FindChildrenCompleted As Catalog_InternalProduct_FindChildrenCompletedEventHandler

    Public Event Catalog_InternalProduct_IsSkuUniqueCompleted As Catalog_InternalProduct_IsSkuUniqueCompletedEventHandler

    Public Event Catalog_InternalProduct_CommitCompleted As Catalog_InternalProduct_CommitCompletedEventHandler

    Public Event Catalog_InternalProduct_MarkAsDeletedCompleted As Catalog_InternalProduct_MarkAsDeletedCompletedEventHandler

    Public Event Catalog_InternalProduct_UpdateSkuForVariantCompleted As Catalog_InternalProduct_UpdateSkuForVariantCompletedEventHandler

    ''' <summary>
    ''' Eleven Catalog_Product_ events. Seven of their endings also appear among the
    ''' Catalog_InternalProduct_ events, but the two sets have separate handler lists.
    ''' </summary>
    Public Event Catalog_Product_Equals1Completed As Catalog_Product_Equals1CompletedEventHandler

    Public Event Catalog_Product_CloneCompleted As Catalog_Product_CloneCompletedEventHandler

    Public Event Catalog_Product_ShallowCopyCompleted As Catalog_Product_ShallowCopyCompletedEventHandler

    Public Event Catalog_Product_FindByCriteriaCompleted As Catalog_Product_FindByCriteriaCompletedEventHandler

    Public Event Catalog_Product_FindByCriteria_WithPagingCompleted As Catalog_Product_FindByCriteria_WithPagingCompletedEventHandler

    Public Event Catalog_Product_GetRowCountCompleted As Catalog_Product_GetRowCountCompletedEventHandler

    Public Event Catalog_Product_CopyValueToChildrenCompleted As Catalog_Product_CopyValueToChildrenCompletedEventHandler

    Public Event Catalog_Product_CopyValueToChildren1Completed As Catalog_Product_CopyValueToChildren1CompletedEventHandler

    Public Event Catalog_Product_CopyValueToChildren2Completed As Catalog_Product_CopyValueToChildren2CompletedEventHandler

    Public Event Catalog_Product_CommitCompleted As Catalog_Product_CommitCompletedEventHandler

    Public Event Catalog_Product_MarkAsDeletedCompleted As Catalog_Product_MarkAsDeletedCompletedEventHandler

    ''' <summary>
    ''' Thirteen Catalog_ProductChoice_ events, eight of whose endings also appear among the
    ''' Catalog_ProductModifier_ events.
    ''' </summary>
    Public Event Catalog_ProductChoice_Equals1Completed As Catalog_ProductChoice_Equals1CompletedEventHandler

    Public Event Catalog_ProductChoice_ItemInsertedCompleted As Catalog_ProductChoice_ItemInsertedCompletedEventHandler

    Public Event Catalog_ProductChoice_ItemDeletedCompleted As Catalog_ProductChoice_ItemDeletedCompletedEventHandler

    Public Event Catalog_ProductChoice_GetProductChoiceTypesCompleted As Catalog_ProductChoice_GetProductChoiceTypesCompletedEventHandler

    Public Event Catalog_ProductChoice_GetSharedProductChoicesCompleted As Catalog_ProductChoice_GetSharedProductChoicesCompletedEventHandler

    Public Event Catalog_ProductChoice_ConvertDataTableCompleted As Catalog_ProductChoice_ConvertDataTableCompletedEventHandler

    Public Event Catalog_ProductChoice_FindByBvinCompleted As Catalog_ProductChoice_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductChoice_FindSharedByBvinCompleted As Catalog_ProductChoice_FindSharedByBvinCompletedEventHandler

    Public Event Catalog_ProductChoice_RemoveFromProductCompleted As Catalog_ProductChoice_RemoveFromProductCompletedEventHandler

    Public Event Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompleted As Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompletedEventHandler

    Public Event Catalog_ProductChoice_MarkAsDeletedCompleted As Catalog_ProductChoice_MarkAsDeletedCompletedEventHandler

    Public Event Catalog_ProductChoice_CloneCompleted As Catalog_ProductChoice_CloneCompletedEventHandler

    Public Event Catalog_ProductChoice_CommitCompleted As Catalog_ProductChoice_CommitCompletedEventHandler

    ''' <summary>
    ''' Two Catalog_ProductChoiceAndChoiceOptionPair_ events, matching its two callback fields.
    ''' </summary>
    Public Event Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompleted As Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompletedEventHandler

    Public Event Catalog_ProductChoiceAndChoiceOptionPair_CloneCompleted As Catalog_ProductChoiceAndChoiceOptionPair_CloneCompletedEventHandler

    ''' <summary>
    ''' Four Catalog_ProductChoiceCombination_ events, matching its four callback fields.
    ''' </summary>
    Public Event Catalog_ProductChoiceCombination_ConvertDataTableCompleted As Catalog_ProductChoiceCombination_ConvertDataTableCompletedEventHandler

    Public Event Catalog_ProductChoiceCombination_GetChoiceOptionsCompleted As Catalog_ProductChoiceCombination_GetChoiceOptionsCompletedEventHandler

    Public Event Catalog_ProductChoiceCombination_CommitCompleted As Catalog_ProductChoiceCombination_CommitCompletedEventHandler

    Public Event Catalog_ProductChoiceCombination_MarkAsDeletedCompleted As Catalog_ProductChoiceCombination_MarkAsDeletedCompletedEventHandler

    ''' <summary>
    ''' Five Catalog_ProductChoiceOption_ events, matching its five callback fields.
    ''' </summary>
    Public Event Catalog_ProductChoiceOption_FindByBvinCompleted As Catalog_ProductChoiceOption_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductChoiceOption_FindByChoiceIdCompleted As Catalog_ProductChoiceOption_FindByChoiceIdCompletedEventHandler

    Public Event Catalog_ProductChoiceOption_CloneCompleted As Catalog_ProductChoiceOption_CloneCompletedEventHandler

    Public Event Catalog_ProductChoiceOption_CommitCompleted As Catalog_ProductChoiceOption_CommitCompletedEventHandler

    Public Event Catalog_ProductChoiceOption_MarkAsDeletedCompleted As Catalog_ProductChoiceOption_MarkAsDeletedCompletedEventHandler

    ''' <summary>
    ''' Five Catalog_ProductCrossSell_ events, the same shape as the five Catalog_ProductUpSell_
    ''' events.
    ''' </summary>
    Public Event Catalog_ProductCrossSell_GetCrossSellProductCompleted As Catalog_ProductCrossSell_GetCrossSellProductCompletedEventHandler

    Public Event Catalog_ProductCrossSell_FindByProductBvinCompleted As Catalog_ProductCrossSell_FindByProductBvinCompletedEventHandler

    Public Event Catalog_ProductCrossSell_Insert_MultipleCompleted As Catalog_ProductCrossSell_Insert_MultipleCompletedEventHandler

    Public Event Catalog_ProductCrossSell_InsertCompleted As Catalog_ProductCrossSell_InsertCompletedEventHandler

    Public Event Catalog_ProductCrossSell_DeleteByProductIdCompleted As Catalog_ProductCrossSell_DeleteByProductIdCompletedEventHandler

    ''' <summary>
    ''' Seventeen Catalog_ProductFile_ events. SaveCompleted and SaveFileCompleted are separate
    ''' events with separate handler lists.
    ''' </summary>
    Public Event Catalog_ProductFile_FindByBvinCompleted As Catalog_ProductFile_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductFile_FindByBvinAndProductBvinCompleted As Catalog_ProductFile_FindByBvinAndProductBvinCompletedEventHandler

    Public Event Catalog_ProductFile_FindByProductIdCompleted As Catalog_ProductFile_FindByProductIdCompletedEventHandler

    Public Event Catalog_ProductFile_FindByFileNameAndDescriptionCompleted As Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEventHandler

    Public Event Catalog_ProductFile_InsertCompleted As Catalog_ProductFile_InsertCompletedEventHandler

    Public Event Catalog_ProductFile_UpdateCompleted As Catalog_ProductFile_UpdateCompletedEventHandler

    Public Event Catalog_ProductFile_SaveCompleted As Catalog_ProductFile_SaveCompletedEventHandler

    Public Event Catalog_ProductFile_DeleteCompleted As Catalog_ProductFile_DeleteCompletedEventHandler

    Public Event Catalog_ProductFile_GetAllFilesInVaultCompleted As Catalog_ProductFile_GetAllFilesInVaultCompletedEventHandler

    Public Event Catalog_ProductFile_GetAllFilesInVault_WithPagingCompleted As Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEventHandler

    Public Event Catalog_ProductFile_GetRowCountCompleted As Catalog_ProductFile_GetRowCountCompletedEventHandler

    Public Event Catalog_ProductFile_GetFileCountCompleted As Catalog_ProductFile_GetFileCountCompletedEventHandler

    Public Event Catalog_ProductFile_RemoveAssociatedProductCompleted As Catalog_ProductFile_RemoveAssociatedProductCompletedEventHandler

    Public Event Catalog_ProductFile_AddAssociatedProductCompleted As Catalog_ProductFile_AddAssociatedProductCompletedEventHandler

    Public Event Catalog_ProductFile_SaveFileCompleted As Catalog_ProductFile_SaveFileCompletedEventHandler

    Public Event Catalog_ProductFile_SetMinutesCompleted As Catalog_ProductFile_SetMinutesCompletedEventHandler

    Public Event Catalog_ProductFile_GetPhysicalFileCompleted As Catalog_ProductFile_GetPhysicalFileCompletedEventHandler

    ''' <summary>
    ''' Six Catalog_ProductFilter_ events, matching its six callback fields.
    ''' </summary>
    Public Event Catalog_ProductFilter_InsertCompleted As Catalog_ProductFilter_InsertCompletedEventHandler

    Public Event Catalog_ProductFilter_UpdateCompleted As Catalog_ProductFilter_UpdateCompletedEventHandler

    Public Event Catalog_ProductFilter_DeleteCompleted As Catalog_ProductFilter_DeleteCompletedEventHandler

    Public Event Catalog_ProductFilter_FindByBvinCompleted As Catalog_ProductFilter_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductFilter_FindByNameCompleted As Catalog_ProductFilter_FindByNameCompletedEventHandler

    Public Event Catalog_ProductFilter_FindAllFiltersCompleted As Catalog_ProductFilter_FindAllFiltersCompletedEventHandler

    ''' <summary>
    ''' Six Catalog_ProductImage_ events, matching its six callback fields.
    ''' </summary>
    Public Event Catalog_ProductImage_FindByBvinCompleted As Catalog_ProductImage_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductImage_FindByProductIdCompleted As Catalog_ProductImage_FindByProductIdCompletedEventHandler

    Public Event Catalog_ProductImage_DeleteCompleted As Catalog_ProductImage_DeleteCompletedEventHandler

    Public Event Catalog_ProductImage_InsertCompleted As Catalog_ProductImage_InsertCompletedEventHandler

    Public Event Catalog_ProductImage_UpdateCompleted As Catalog_ProductImage_UpdateCompletedEventHandler

    Public Event Catalog_ProductImage_CloneCompleted As Catalog_ProductImage_CloneCompletedEventHandler

    ''' <summary>
    ''' Nine Catalog_ProductInput_ events, matching its nine callback fields.
    ''' </summary>
    Public Event Catalog_ProductInput_GetProductInputTypesCompleted As Catalog_ProductInput_GetProductInputTypesCompletedEventHandler

    Public Event Catalog_ProductInput_FindByBvinCompleted As Catalog_ProductInput_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductInput_GetSharedProductInputsCompleted As Catalog_ProductInput_GetSharedProductInputsCompletedEventHandler

    Public Event Catalog_ProductInput_RemoveFromProductCompleted As Catalog_ProductInput_RemoveFromProductCompletedEventHandler

    Public Event Catalog_ProductInput_CloneCompleted As Catalog_ProductInput_CloneCompletedEventHandler

    Public Event Catalog_ProductInput_CommitCompleted As Catalog_ProductInput_CommitCompletedEventHandler

    Public Event Catalog_ProductInput_MarkAsDeletedCompleted As Catalog_ProductInput_MarkAsDeletedCompletedEventHandler

    Public Event Catalog_ProductInput_ImportHtmlAreaCompleted As Catalog_ProductInput_ImportHtmlAreaCompletedEventHandler

    Public Event Catalog_ProductInput_ImportTextInputCompleted As Catalog_ProductInput_ImportTextInputCompletedEventHandler

    ''' <summary>
    ''' Thirteen Catalog_ProductInventory_ events. Each mirrored pair, such as
    ''' ReserveQuantityCompleted and UnreserveQuantityCompleted, is two events with separate handler
    ''' lists.
    ''' </summary>
    Public Event Catalog_ProductInventory_FindByBvinCompleted As Catalog_ProductInventory_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductInventory_FindByProductIdCompleted As Catalog_ProductInventory_FindByProductIdCompletedEventHandler

    Public Event Catalog_ProductInventory_InsertCompleted As Catalog_ProductInventory_InsertCompletedEventHandler

    Public Event Catalog_ProductInventory_UpdateCompleted As Catalog_ProductInventory_UpdateCompletedEventHandler

    Public Event Catalog_ProductInventory_DeleteCompleted As Catalog_ProductInventory_DeleteCompletedEventHandler

    Public Event Catalog_ProductInventory_FindAllCompleted As Catalog_ProductInventory_FindAllCompletedEventHandler

    Public Event Catalog_ProductInventory_AdjustAvailableQuantityCompleted As Catalog_ProductInventory_AdjustAvailableQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_SetAvailableQuantityCompleted As Catalog_ProductInventory_SetAvailableQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_ReserveQuantityCompleted As Catalog_ProductInventory_ReserveQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_UnreserveQuantityCompleted As Catalog_ProductInventory_UnreserveQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_ShipQuantityCompleted As Catalog_ProductInventory_ShipQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_UnshipQuantityCompleted As Catalog_ProductInventory_UnshipQuantityCompletedEventHandler

    Public Event Catalog_ProductInventory_SetForVariantByKeysCompleted As Catalog_ProductInventory_SetForVariantByKeysCompletedEventHandler

    ''' <summary>
    ''' Ten Catalog_ProductModifier_ events, matching its ten callback fields.
    ''' </summary>
    Public Event Catalog_ProductModifier_ItemInsertedCompleted As Catalog_ProductModifier_ItemInsertedCompletedEventHandler

    Public Event Catalog_ProductModifier_ItemDeletedCompleted As Catalog_ProductModifier_ItemDeletedCompletedEventHandler

    Public Event Catalog_ProductModifier_GetProductModifierTypesCompleted As Catalog_ProductModifier_GetProductModifierTypesCompletedEventHandler

    Public Event Catalog_ProductModifier_GetSharedProductModifiersCompleted As Catalog_ProductModifier_GetSharedProductModifiersCompletedEventHandler

    Public Event Catalog_ProductModifier_FindByBvinCompleted As Catalog_ProductModifier_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductModifier_FindSharedByBvinCompleted As Catalog_ProductModifier_FindSharedByBvinCompletedEventHandler

    Public Event Catalog_ProductModifier_RemoveFromProductCompleted As Catalog_ProductModifier_RemoveFromProductCompletedEventHandler

    Public Event Catalog_ProductModifier_MarkAsDeletedCompleted As Catalog_ProductModifier_MarkAsDeletedCompletedEventHandler

    Public Event Catalog_ProductModifier_CloneCompleted As Catalog_ProductModifier_CloneCompletedEventHandler

    Public Event Catalog_ProductModifier_CommitCompleted As Catalog_ProductModifier_CommitCompletedEventHandler

    ''' <summary>
    ''' Six Catalog_ProductProperty_ events, matching its six callback fields.
    ''' </summary>
    Public Event Catalog_ProductProperty_FindByProductTypeCompleted As Catalog_ProductProperty_FindByProductTypeCompletedEventHandler

    Public Event Catalog_ProductProperty_FindByBvinCompleted As Catalog_ProductProperty_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductProperty_InsertCompleted As Catalog_ProductProperty_InsertCompletedEventHandler

    Public Event Catalog_ProductProperty_UpdateCompleted As Catalog_ProductProperty_UpdateCompletedEventHandler

    Public Event Catalog_ProductProperty_DeleteCompleted As Catalog_ProductProperty_DeleteCompletedEventHandler

    Public Event Catalog_ProductProperty_FindAllCompleted As Catalog_ProductProperty_FindAllCompletedEventHandler

    ''' <summary>
    ''' Six Catalog_ProductPropertyChoice_ events, including two of the fourteen MoveUp and MoveDown
    ''' events.
    ''' </summary>
    Public Event Catalog_ProductPropertyChoice_MoveUpCompleted As Catalog_ProductPropertyChoice_MoveUpCompletedEventHandler

    Public Event Catalog_ProductPropertyChoice_MoveDownCompleted As Catalog_ProductPropertyChoice_MoveDownCompletedEventHandler

    Public Event Catalog_ProductPropertyChoice_InsertCompleted As Catalog_ProductPropertyChoice_InsertCompletedEventHandler

    Public Event Catalog_ProductPropertyChoice_UpdateCompleted As Catalog_ProductPropertyChoice_UpdateCompletedEventHandler

    Public Event Catalog_ProductPropertyChoice_DeleteCompleted As Catalog_ProductPropertyChoice_DeleteCompletedEventHandler

    Public Event Catalog_ProductPropertyChoice_FindByPropertyIDCompleted As Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEventHandler

    ''' <summary>
    ''' Seven Catalog_ProductReview_ events, matching its seven callback fields.
    ''' </summary>
    Public Event Catalog_ProductReview_FindByBvinCompleted As Catalog_ProductReview_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductReview_FindByProductBvinCompleted As Catalog_ProductReview_FindByProductBvinCompletedEventHandler

    Public Event Catalog_ProductReview_InsertCompleted As Catalog_ProductReview_InsertCompletedEventHandler

    Public Event Catalog_ProductReview_UpdateCompleted As Catalog_ProductReview_UpdateCompletedEventHandler

    Public Event Catalog_ProductReview_DeleteCompleted As Catalog_ProductReview_DeleteCompletedEventHandler

    Public Event Catalog_ProductReview_UpdateKarmaCompleted As Catalog_ProductReview_UpdateKarmaCompletedEventHandler

    Public Event Catalog_ProductReview_GetNotApprovedCompleted As Catalog_ProductReview_GetNotApprovedCompletedEventHandler

    ''' <summary>
    ''' Fifteen Catalog_ProductType_ events, matching its fifteen callback fields.
    ''' </summary>
    Public Event Catalog_ProductType_FindNameForTypeCompleted As Catalog_ProductType_FindNameForTypeCompletedEventHandler

    Public Event Catalog_ProductType_HasProductsCompleted As Catalog_ProductType_HasProductsCompletedEventHandler

    Public Event Catalog_ProductType_MovePropertyUpCompleted As Catalog_ProductType_MovePropertyUpCompletedEventHandler

    Public Event Catalog_ProductType_MovePropertyDownCompleted As Catalog_ProductType_MovePropertyDownCompletedEventHandler

    Public Event Catalog_ProductType_InsertCompleted As Catalog_ProductType_InsertCompletedEventHandler

    Public Event Catalog_ProductType_UpdateCompleted As Catalog_ProductType_UpdateCompletedEventHandler

    Public Event Catalog_ProductType_DeleteCompleted As Catalog_ProductType_DeleteCompletedEventHandler

    Public Event Catalog_ProductType_FindByBvinCompleted As Catalog_ProductType_FindByBvinCompletedEventHandler

    Public Event Catalog_ProductType_FindAvailablePropertiesForTypeCompleted As Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEventHandler

    Public Event Catalog_ProductType_FindPropertiesForTypeCompleted As Catalog_ProductType_FindPropertiesForTypeCompletedEventHandler

    Public Event Catalog_ProductType_FindAllCompleted As Catalog_ProductType_FindAllCompletedEventHandler

    Public Event Catalog_ProductType_AddPropertyCompleted As Catalog_ProductType_AddPropertyCompletedEventHandler

    Public Event Catalog_ProductType_RemovePropertyCompleted As Catalog_ProductType_RemovePropertyCompletedEventHandler

    Public Event Catalog_ProductType_UpdatePropertySortOrderCompleted As Catalog_ProductType_UpdatePropertySortOrderCompletedEventHandler

    Public Event Catalog_ProductType_FindCountOfProductsByTypeCompleted As Catalog_ProductType_FindCountOfProductsByTypeCompletedEventHandler

    ''' <summary>
    ''' The last three Catalog_ProductUpSell_ events, which with the two declared earlier make five,
    ''' and the last events of the class.
    ''' </summary>
    Public Event Catalog_ProductUpSell_GetUpSellProductCompleted As Catalog_ProductUpSell_GetUpSellProductCompletedEventHandler

    Public Event Catalog_ProductUpSell_FindByProductBvinCompleted As Catalog_ProductUpSell_FindByProductBvinCompletedEventHandler

    Public Event Catalog_ProductUpSell_InsertCompleted As Catalog_ProductUpSell_InsertCompletedEventHandler

End Class

#End Region
