' Declares the callback signatures for finishing asynchronous calls to a catalog web service, with
' one public delegate per remote operation. The operations are grouped by entity: category, gift
' certificate, internal product, product choice with its options, pairs and combinations,
' cross-sell, and product file. Every delegate has the same two-parameter shape: the raising
' object typed as Object, and an arguments object whose type belongs to that one operation. That
' shape lets the compiler tie each handler to a single operation's result. The delegates hold no
' state and need no call order, and Option Strict and Option Explicit govern all code in this
' file.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization



''' <summary>
''' Sender is typed as Object, so a handler that needs the raising object's members must cast it
''' with DirectCast or TryCast, because Option Strict rejects late-bound calls on Object. The second
''' parameter needs no cast, since its type is fixed to this one operation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Category_RemoveProductFromAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_RemoveProductFromAllCompletedEventArgs)

''' <summary>
''' Each delegate sits directly in the file with no enclosing type and is Public. Any code that
''' references this assembly can therefore name it to declare an event, a handler variable or a
''' field of this type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Category_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_UpdateCompletedEventArgs)

''' <summary>
''' GeneratedCodeAttribute only records the producing tool for analysis tools, which commonly skip
''' members that carry it. It changes nothing about how the delegate is created or invoked.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_DecreaseAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_DecreaseAmountCompletedEventArgs)

''' <summary>
''' Delegate types in .NET are nominal. This delegate and the GiftCertificate Update one share a
''' shape, but an instance of one cannot be stored in a variable of the other. A new delegate must
''' be built over the same method instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_DeleteCompletedEventArgs)

''' <summary>
''' FindAll and FindAll_WithPaging each get their own delegate and arguments class. A method whose
''' second parameter is typed to this arguments class will not bind by AddressOf to the paged
''' variant unless the two arguments types are related by inheritance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_FindAllCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_FindAll_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_FindAll_WithPagingCompletedEventArgs)

''' <summary>
''' FindByBvin, FindByCertificateCode and FindByLineItem each complete through their own delegate. A
''' caller that starts several of them at once subscribes to each separately and cannot rely on
''' which handler runs first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_FindByCertificateCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_FindByCertificateCodeCompletedEventArgs)

''' <summary>
''' A handler of this type receives only the sender and its arguments object. Any caller context it
''' needs, such as which line item was asked for, must come from those two objects or from state the
''' handler's own class keeps.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_FindByLineItemCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_FindByLineItemCompletedEventArgs)

''' <summary>
''' GetRowCount's result reaches the caller only through a handler of this signature. Code that runs
''' right after starting the asynchronous call cannot read the count yet.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_GetRowCountCompletedEventArgs)

''' <summary>
''' IncreaseAmount and DecreaseAmount use distinct delegates. One shared method can handle both only
''' if its second parameter is a type that both arguments classes widen to, and Option Strict checks
''' this at compile time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_IncreaseAmountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_IncreaseAmountCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_InsertCompletedEventArgs)

''' <summary>
''' Both GiftCertificate and InternalProduct have a ReplacementTags operation, but each has its own
''' delegate and arguments class, so their handlers are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_ReplacementTagsCompletedEventArgs)

''' <summary>
''' A delegate instance can hold several combined handlers, which run in the order they were added.
''' An exception thrown by one of them stops the handlers after it from running.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_GiftCertificate_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_GiftCertificate_UpdateCompletedEventArgs)

''' <summary>
''' Attaching the same handler twice to an event of this type makes it run twice per completion.
''' RemoveHandler with an equal delegate, meaning the same method and the same target object,
''' removes one occurrence.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddAdditionalImagesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddAdditionalImagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddProductChoiceCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddProductChoiceCompletedEventArgs)

''' <summary>
''' AddProductInput, AddProductInput_Html and AddProductInput_TextArea are three separate operations
''' that share a name stem. Each has its own arguments class, so a handler written for one does not
''' match the other two.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddProductInputCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddProductInputCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddProductInput_HtmlCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddProductInput_HtmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddProductInput_TextAreaCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddProductInput_TextAreaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_AddProductModifierCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_AddProductModifierCompletedEventArgs)

''' <summary>
''' Parameters are passed ByVal. A handler that assigns a new object to sender or e changes only its
''' own copy of the reference, and the code that raised the event keeps the objects it passed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ChoiceCombinationInsertedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ChoiceCombinationInsertedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ChoiceInputDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ChoiceInputDeletedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ChoiceInputInsertedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ChoiceInputInsertedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ChoiceInputRemovedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ChoiceInputRemovedCompletedEventArgs)

''' <summary>
''' ClearPropertyValues here, and GetPropertyValue and SetPropertyValue further down, each complete
''' through a separate delegate. Code that sets a value and then reads it asynchronously has to
''' start the read from the set handler if it needs that order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ClearPropertyValuesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ClearPropertyValuesCompletedEventArgs)

''' <summary>
''' Clone and Clone_WithOptions have separate arguments classes, so the result of each variant
''' arrives in a differently typed e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_CloneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_Clone_WithOptionsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_Clone_WithOptionsCompletedEventArgs)

''' <summary>
''' Invoking a variable of this delegate type that holds Nothing throws NullReferenceException. VB's
''' RaiseEvent skips the call when no handler is attached, but direct invocation of a field does
''' not, so such a field must be tested for Nothing first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_CommitCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_CreateCombinationsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_CreateCombinationsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_CrossSellsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_CrossSellsCompletedEventArgs)

''' <summary>
''' DeleteAll, Delete and MarkAsDeleted are three distinct operations with three distinct completion
''' delegates. A handler for one is never called when another of them completes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_DeleteAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_DeleteAllCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_DeleteCompletedEventArgs)

''' <summary>
''' Equals1 is used as the operation name as it stands. This delegate has no type relation to the
''' ProductChoice Equals1 delegate further down, because their arguments classes differ.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_Equals1CompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_Equals1CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindAllCompletedEventArgs)

''' <summary>
''' The paged listing gets its own delegate, apart from FindAll, so the paged result and the unpaged
''' result each arrive through their own typed e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindAll_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindAll_WithPagingCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByAssociatedFileCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByAssociatedFileCompletedEventArgs)

''' <summary>
''' FindByBvin, FindByBvin_WithCache and FindByBvin_WithCacheAndClone are three separate
''' completions. Switching a caller between them means changing the handler's second parameter type
''' as well as the event it subscribes to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByBvin_WithCacheCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByBvin_WithCacheCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByCartCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByCartCompletedEventArgs)

''' <summary>
''' FindByCategoryId and FindCountByCategoryId use different arguments classes. A handler written
''' for the list result cannot be reused for the count result without a parameter type that both
''' widen to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByCategoryIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByCategoryIdCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByChoiceIdFullCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByChoiceIdFullCompletedEventArgs)

''' <summary>
''' FindByChoiceIdFull and FindByChoiceIdLight are separate operations with separate arguments
''' classes, so each needs its own handler signature.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByChoiceIdLightCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByChoiceIdLightCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByCriteriaCompletedEventArgs)

''' <summary>
''' FindByCriteria and FindByCriteria_WithPaging follow the same split as the other paged lookups:
''' one delegate and arguments class each, with no shared handler unless the arguments types are
''' related.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindByOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindByOrderCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindBySkuCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindBySkuCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindChildrenCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindChildrenCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindCountByCategoryIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindCountByCategoryIdCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_FindTotalProductsOrderedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_FindTotalProductsOrderedCompletedEventArgs)

''' <summary>
''' GenerateGiftCertificateCode belongs to the InternalProduct group, not to the GiftCertificate
''' group above. Its handler therefore takes the InternalProduct arguments class named here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GenerateGiftCertificateCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GenerateGiftCertificateCodeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetChoiceCombinationForChoicesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetChoiceCombinationForChoicesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetChoicesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetChoicesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetCombinationProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetCombinationProductsCompletedEventArgs)

''' <summary>
''' GetCrossSellCount and GetUpSellCount below have matching shapes but distinct types. Storing both
''' handlers in one collection requires a common delegate type, such as System.Delegate, and
''' DynamicInvoke to call them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetCrossSellCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetCrossSellCountCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetInputsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetInputsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetProductChoiceAndInputTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetProductChoiceAndInputTypesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetPropertyValueCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetPropertyValueCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetUpSellCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetUpSellCountCompletedEventArgs)

''' <summary>
''' GetUpSells, like CrossSells above, delivers its result only through the e of its own delegate. A
''' caller waiting on both has to track both completions itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_GetUpSellsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_GetUpSellsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_InsertCompletedEventArgs)

''' <summary>
''' The IsSkuUnique answer reaches code only inside a handler of this type. Logic that depends on it
''' must run from that handler, not from the line that starts the call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_IsSkuUniqueCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_IsSkuUniqueCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_MarkAsDeletedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ReplacementTagsCompletedEventArgs)

''' <summary>
''' Because sender is Object, one handler method can serve several proxy instances that run searches
''' at the same time. It can tell them apart by comparing sender against each instance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_SearchByComplexPhraseCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_SearchByComplexPhraseCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_SetPropertyValueCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_SetPropertyValueCompletedEventArgs)

''' <summary>
''' ShallowCopy and the two Clone operations each have their own completion delegate. A caller
''' choosing between them also chooses the arguments class its handler must declare.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_ShallowCopyCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_ShallowCopyCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_UpdateCompletedEventArgs)

''' <summary>
''' UpdateSkuForVariant is separate from Update above. Subscribing to Update's event does not
''' deliver this operation's completion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_InternalProduct_UpdateSkuForVariantCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_InternalProduct_UpdateSkuForVariantCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceAndChoiceOptionPair_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceAndChoiceOptionPair_CloneCompletedEventArgs)

''' <summary>
''' The two ProductChoiceAndChoiceOptionPair delegates start the pair group. Clone and
''' FindByCombinationBvin each have their own arguments class, as in every other group.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceCombination_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceCombination_CommitCompletedEventArgs)

''' <summary>
''' ProductChoiceCombination and ProductChoice both have a ConvertDataTable operation. Their
''' delegates are unrelated types, and a handler for one will not bind to the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceCombination_ConvertDataTableCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceCombination_ConvertDataTableCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceCombination_GetChoiceOptionsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceCombination_GetChoiceOptionsCompletedEventArgs)

''' <summary>
''' Each group has its own MarkAsDeleted delegate: InternalProduct, ProductChoiceCombination,
''' ProductChoiceOption and ProductChoice. A handler must be written for the group whose event it
''' joins.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceCombination_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceCombination_MarkAsDeletedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceOption_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceOption_CloneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceOption_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceOption_CommitCompletedEventArgs)

''' <summary>
''' FindByBvin exists for gift certificates, internal products, choice options, choices and product
''' files. Each FindByBvin delegate pairs with its own group's arguments class, so the group prefix
''' in the type name decides which result e holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceOption_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceOption_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceOption_FindByChoiceIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceOption_FindByChoiceIdCompletedEventArgs)

''' <summary>
''' A method with a matching signature can be bound with AddressOf. With Option Strict On, the
''' relaxed conversion still rejects a method whose parameter types are narrower than the
''' delegate's.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoiceOption_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoiceOption_MarkAsDeletedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_CloneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_CommitCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_ConvertDataTableCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_ConvertDataTableCompletedEventArgs)

''' <summary>
''' This Equals1 delegate belongs to the ProductChoice group. Its arguments class differs from the
''' InternalProduct one, so the two cannot share a handler without a common base type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_Equals1CompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_Equals1CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_FindSharedByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_FindSharedByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_GetProductChoiceTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_GetProductChoiceTypesCompletedEventArgs)

''' <summary>
''' FindSharedByBvin and GetSharedProductChoices are separate operations whose results arrive
''' through differently typed arguments.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_GetSharedProductChoicesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_GetSharedProductChoicesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_ItemDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_ItemDeletedCompletedEventArgs)

''' <summary>
''' ItemDeleted and ItemInserted complete independently. If a caller starts both, it cannot assume
''' their handlers run in the order the calls were started.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_ItemInsertedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_ItemInsertedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_MarkAsDeletedCompletedEventArgs)

''' <summary>
''' RegenerateChoiceCombinationsForAffectedProducts completes through this delegate alone. Nothing
''' else in this file links its completion to the InternalProduct CreateCombinations delegate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_RegenerateChoiceCombinationsForAffectedProductsCompletedEventArgs)

''' <summary>
''' RemoveFromProduct is used as the operation name as it stands. A handler receives only this
''' operation's arguments class, not the product or choice the call named, unless that class exposes
''' them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductChoice_RemoveFromProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductChoice_RemoveFromProductCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductCrossSell_DeleteByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductCrossSell_DeleteByProductIdCompletedEventArgs)

''' <summary>
''' FindByProductBvin and GetCrossSellProduct return through separate delegates. Code that chains
''' them starts the second call from inside the first one's handler.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductCrossSell_FindByProductBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductCrossSell_FindByProductBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductCrossSell_GetCrossSellProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductCrossSell_GetCrossSellProductCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductCrossSell_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductCrossSell_InsertCompletedEventArgs)

''' <summary>
''' Insert and Insert_Multiple use distinct arguments classes. A caller that switches from single to
''' batch insertion must change the handler's parameter type too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductCrossSell_Insert_MultipleCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductCrossSell_Insert_MultipleCompletedEventArgs)

''' <summary>
''' AddAssociatedProduct and RemoveAssociatedProduct are paired operations with separate delegates.
''' A handler cannot serve both unless its second parameter accepts both arguments classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_AddAssociatedProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_AddAssociatedProductCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_DeleteCompletedEventArgs)

''' <summary>
''' FindByBvinAndProductBvin and FindByBvin are separate operations. Results from the two-key lookup
''' arrive only through this delegate's arguments type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_FindByBvinAndProductBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_FindByBvinAndProductBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_FindByBvinCompletedEventArgs)

''' <summary>
''' FindByFileNameAndDescription, FindByProductId and the vault listings each have their own
''' completion type, so a caller subscribes only to the lookups it actually starts.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_FindByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_FindByProductIdCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_GetAllFilesInVaultCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_GetAllFilesInVaultCompletedEventArgs)

''' <summary>
''' GetAllFilesInVault_WithPaging follows the same paged and unpaged split as the other listings,
''' with one delegate and arguments class for each.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEventArgs)

''' <summary>
''' GetFileCount and GetRowCount below both report through their own arguments classes. A handler
''' for one is not called when the other completes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_GetFileCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_GetFileCountCompletedEventArgs)

''' <summary>
''' GetPhysicalFile's result is available only inside a handler with this signature. Code that needs
''' it must continue from there.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_GetPhysicalFileCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_GetPhysicalFileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_GetRowCountCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_RemoveAssociatedProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_RemoveAssociatedProductCompletedEventArgs)

''' <summary>
''' Insert, Save and SaveFile are three separate completions for product files. A caller must
''' subscribe to the event of the operation it actually started.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_SaveCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_SaveCompletedEventArgs)

''' <summary>
''' SaveFile closes the list. Like every delegate here, it takes the raising object as Object and an
''' arguments class tied to this one operation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_SaveFileCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_SaveFileCompletedEventArgs)
