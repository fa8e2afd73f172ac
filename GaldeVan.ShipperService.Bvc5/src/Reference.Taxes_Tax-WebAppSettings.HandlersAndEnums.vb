' Declares the callback delegate types for the asynchronous calls of a SOAP web-service client,
' plus several integer enums that travel inside those SOAP messages. Each delegate takes a sender
' and an event-args object named for one service operation, following the completed-event pattern
' of System.Web.Services proxies. A caller attaches a handler of the matching delegate type and
' starts that operation asynchronously, and the handler runs when the call finishes. The enums
' carry XmlTypeAttribute namespaces so XmlSerializer can pair them with the types in the service
' schema, and it exchanges their members by name rather than by number. The block prefixed with
' Global at the end declares three more delegates of the same shape under a full namespace path,
' so the project's root namespace is not added in front of it.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System.Xml.Serialization

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_TaxAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_TaxAmountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Taxes_Tax_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Taxes_Tax_UpdateCompletedEventArgs)

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/UserPasswordFormat"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum UserPasswordFormat As Integer
    ''' <summary>
    ''' Zero is the default of any UserPasswordFormat field, so a field that is never assigned, or
    ''' whose element is absent from incoming XML, reads as ClearText. XmlSerializer writes the text
    ''' ClearText rather than 0, so the member name, not the number, is what goes over the wire.
    ''' Renaming a member therefore changes the message and breaks matching with the service schema,
    ''' even though the integer stays the same.
    ''' </summary>
    ClearText = 0
    ''' <summary>
    ''' The explicit numbers matter only where code casts between this enum and Integer. For
    ''' example, CType(1, UserPasswordFormat) gives Hashed, and serializing that value writes the
    ''' word Hashed. Keep each number fixed so that values stored or compared as integers elsewhere
    ''' still mean the same member.
    ''' </summary>
    Hashed = 1
    ''' <summary>
    ''' Visual Basic allows casting an integer outside 0 to 2 into this enum without error. Such a
    ''' value has no member name, and XmlSerializer raises an exception when asked to write it.
    ''' Check values with Enum.IsDefined before sending them if they come from an integer source.
    ''' </summary>
    Encrypted = 2
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum UserQuestionType As Integer
    ''' <summary>
    ''' This enum uses the shared WebServices3 schema namespace, while UserPasswordFormat uses its
    ''' own per-type namespace. The namespace and the member names must both match what the service
    ''' emits, or XmlSerializer throws when it reads a value it cannot map. Zero makes FreeAnswer
    ''' the value of any unset field of this type.
    ''' </summary>
    FreeAnswer = 0
    ''' <summary>
    ''' Reading the text MultipleChoice from XML yields 1. Any other text, including a different
    ''' letter case, is not matched and causes deserialization to fail rather than fall back to
    ''' FreeAnswer.
    ''' </summary>
    MultipleChoice = 1
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Conversions_CentimetersToInchesCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Conversions_CentimetersToInchesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Conversions_DecimalPoundsToOuncesCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Conversions_DecimalPoundsToOuncesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Conversions_InchesToCentimetersCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Conversions_InchesToCentimetersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Conversions_KilogramsToPoundsCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Conversions_KilogramsToPoundsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Conversions_PoundsToKilogramsCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Conversions_PoundsToKilogramsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_CreditCardValidator_CleanCardNumberCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_CreditCardValidator_CleanCardNumberCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_CreditCardValidator_ValidateCardCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_CreditCardValidator_ValidateCardCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_Base64_ConvertFromBase64CompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_Base64_ConvertFromBase64CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_Base64_ConvertToBase64CompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_Base64_ConvertToBase64CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_MD5Encryption_EncodeCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_MD5Encryption_EncodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_TripleDesEncryption_DecodeCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_TripleDesEncryption_DecodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Cryptography_TripleDesEncryption_EncodeCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Cryptography_TripleDesEncryption_EncodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_DateHelpers_BVShortDateCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_DateHelpers_BVShortDateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_DateHelpers_MonthToStringCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_DateHelpers_MonthToStringCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_DateRange_CalculateDatesFromTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_DateRange_CalculateDatesFromTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_EnumToString_OrderPaymentStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_EnumToString_OrderPaymentStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_EnumToString_OrderShippingStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_EnumToString_OrderShippingStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_EnumToString_ProductInventoryStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_EnumToString_ProductInventoryStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_CompressJpegCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_CompressJpegCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_GetImageInformationCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_GetImageInformationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_GetValidImageCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_GetValidImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_ResizeImageCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_ResizeImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_ImageHelper_SafeImageCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_ImageHelper_SafeImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_MailServices_SendMailCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_MailServices_SendMailCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_MimeTypes_FindTypeForExtensionCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_MimeTypes_FindTypeForExtensionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_ApplyDiscountAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_ApplyDiscountAmountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_ApplyDiscountPercentCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_ApplyDiscountPercentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_ApplyIncreasedAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_ApplyIncreasedAmountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_ApplyIncreasedPercentCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_ApplyIncreasedPercentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_FormatMonetaryAmountForDisplayCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_FormatMonetaryAmountForDisplayCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_GetDiscountAmountByPercentCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_GetDiscountAmountByPercentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Money_GetDiscountAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Money_GetDiscountAmountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_PasswordGenerator_GeneratePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_PasswordGenerator_GeneratePasswordCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_RandomNumbers_RandomIntegerCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_RandomNumbers_RandomIntegerCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_RandomNumbers_RandomIntegerRepeatableCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_RandomNumbers_RandomIntegerRepeatableCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_RandomNumbers_RandomInteger_WithSeedCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_RandomNumbers_RandomInteger_WithSeedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Serialization_DeserializeFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Serialization_DeserializeFromXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Serialization_SerializeToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Serialization_SerializeToXmlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_TextUtilities_GetStringRepresentationCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_TextUtilities_GetStringRepresentationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_TextUtilities_PadStringCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_TextUtilities_PadStringCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_TextUtilities_PadStringLeftCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_TextUtilities_PadStringLeftCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_TextUtilities_TrimToLengthCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_TextUtilities_TrimToLengthCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_Translators_DataTableToArrayCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_Translators_DataTableToArrayCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Utilities_UrlRewriter_BuildPhysicalUrlForProductCompletedEventHandler(ByVal sender As Object, ByVal e As Utilities_UrlRewriter_BuildPhysicalUrlForProductCompletedEventArgs)

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/VariantDisplayMode"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum VariantDisplayMode As Integer
    ''' <summary>
    ''' None is the zero value, so an unassigned VariantDisplayMode field, or one whose element is
    ''' missing from a message, comes out as None rather than one of the display modes. Like
    ''' UserPasswordFormat, this enum is tied to a per-type schema namespace instead of the shared
    ''' WebServices3 one, and that namespace must stay as it is for XmlSerializer to map the type.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' The members are numbered without gaps from 0 to 3, so a bounds check from 0 through 3
    ''' accepts exactly the declared members. For example, CType(1, VariantDisplayMode) gives
    ''' GridSingleSelection, and serializing it writes that name.
    ''' </summary>
    GridSingleSelection = 1
    ''' <summary>
    ''' GridMultipleSelection is 2. Code that persists this enum as an integer relies on these
    ''' numbers staying fixed, while the XML form relies on the names, so neither a member's number
    ''' nor its name should change.
    ''' </summary>
    GridMultipleSelection = 2
    ''' <summary>
    ''' IndividualFields is the highest value. If a member is added after it, any range check
    ''' written against 0 to 3 must widen to include it, or the new value will be rejected.
    ''' </summary>
    IndividualFields = 3
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_BvcProductNameCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_BvcProductNameCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_BvcVersionNumberCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_BvcVersionNumberCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_ConnectionStringCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_ConnectionStringCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetBooleanSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetBooleanSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetDecimalSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetDecimalSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetEncryptedStringSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetEncryptedStringSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetIntegerSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetIntegerSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetLongSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetLongSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_GetStringSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_GetStringSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_LoadCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_LoadCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateBooleanSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateBooleanSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateDecimalSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateDecimalSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateEncryptedStringSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateEncryptedStringSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateIntegerSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateIntegerSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateLongSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateLongSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub WebAppSettings_UpdateStringSettingCompletedEventHandler(ByVal sender As Object, ByVal e As WebAppSettings_UpdateStringSettingCompletedEventArgs)

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum WeightType As Integer
    ''' <summary>
    ''' Pounds is the zero value, so a WeightType field that is never set, or is absent from a
    ''' message, counts as pounds. Code that reads a weight without an explicit unit therefore gets
    ''' Pounds by default, not Kilograms.
    ''' </summary>
    Pounds = 0
    ''' <summary>
    ''' Kilograms is 1. A cast from Integer maps 0 to Pounds and 1 to Kilograms. Any other integer
    ''' produces an unnamed value that XmlSerializer refuses to write.
    ''' </summary>
    Kilograms = 1
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum WorkFlowType As Integer
    ''' <summary>
    ''' Uknown is the zero value and the default of every unset WorkFlowType field. Its spelling is
    ''' also the exact text that XmlSerializer writes and expects, so changing the name would stop
    ''' it from matching the service's value.
    ''' </summary>
    Uknown = 0
    ''' <summary>
    ''' The members run from 0 to 3 with no gaps. CType(1, WorkFlowType) gives ProductWorkFlow, and
    ''' serializing it writes that name in the WebServices3 namespace.
    ''' </summary>
    ProductWorkFlow = 1
    ''' <summary>
    ''' OrderWorkFlow is 2. Incoming XML that carries this name deserializes to 2, and a name the
    ''' enum does not declare makes deserialization throw.
    ''' </summary>
    OrderWorkFlow = 2
    ''' <summary>
    ''' ShippingWorkFlow is the highest value, 3. A new member added after it needs a number of its
    ''' own and a name the service schema also defines, or messages carrying it cannot be read or
    ''' written.
    ''' </summary>
    ShippingWorkFlow = 3
End Enum

Namespace Global.GaldeVan.ShipperService.Bvc5.MissingBVC5Services3

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
    Public Delegate Sub Membership_UserAccount_GetUserNamesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_GetUserNamesCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
    Public Delegate Sub Shipping_ShippingProvider_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
    Public Delegate Sub Shipping_ShippingProvider_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Shipping_ShippingProvider_FindByBvinCompletedEventArgs)

End Namespace
