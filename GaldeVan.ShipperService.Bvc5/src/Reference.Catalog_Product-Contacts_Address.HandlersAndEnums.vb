Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/CategorySortOrder")>  _
Public Enum CategorySortOrder
    
    '''<remarks/>
    None = 0
    
    '''<remarks/>
    ManualOrder = 1
    
    '''<remarks/>
    ProductName = 2
    
    '''<remarks/>
    ProductPriceAscending = 3
    
    '''<remarks/>
    ProductPriceDescending = 4
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/CategorySourceType")>  _
Public Enum CategorySourceType
    
    '''<remarks/>
    Manual = 0
    
    '''<remarks/>
    ByRules = 1
    
    '''<remarks/>
    CustomLink = 2
    
    '''<remarks/>
    CustomPage = 3
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ChoiceInputTypeEnum
    
    '''<remarks/>
    None = 0
    
    '''<remarks/>
    Choice = 1
    
    '''<remarks/>
    Input = 2
    
    '''<remarks/>
    Modifier = 3
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum ContactUsQuestionType
    
    '''<remarks/>
    FreeAnswer = 0
    
    '''<remarks/>
    MultipleChoice = 1
    
    '''<remarks/>
    TextArea = 2
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_ShallowCopyCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_ShallowCopyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_MarkAsDeletedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_CommitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_Equals1CompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_Equals1CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_CopyValueToChildrenCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_CopyValueToChildrenCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_CopyValueToChildren1CompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_CopyValueToChildren1CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_CopyValueToChildren2CompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_CopyValueToChildren2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_FindByCriteria_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_FindByCriteria_WithPagingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_FindByCriteriaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_Product_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Product_GetRowCountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFile_SetMinutesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFile_SetMinutesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_FindByNameCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_FindByNameCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductFilter_FindAllFiltersCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductFilter_FindAllFiltersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductImage_FindByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductImage_FindByProductIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_MarkAsDeletedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_CommitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_RemoveFromProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_RemoveFromProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_ImportTextInputCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_ImportTextInputCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_ImportHtmlAreaCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_ImportHtmlAreaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_GetProductInputTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_GetProductInputTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInput_GetSharedProductInputsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInput_GetSharedProductInputsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_FindByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_FindByProductIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_SetAvailableQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_SetAvailableQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_SetForVariantByKeysCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_SetForVariantByKeysCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_AdjustAvailableQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_AdjustAvailableQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_UnreserveQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_UnreserveQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_ReserveQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_ReserveQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_UnshipQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_UnshipQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductInventory_ShipQuantityCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductInventory_ShipQuantityCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_MarkAsDeletedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_CommitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_FindSharedByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_FindSharedByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_RemoveFromProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_RemoveFromProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_ItemDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_ItemDeletedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_ItemInsertedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_ItemInsertedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_GetProductModifierTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_GetProductModifierTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductModifier_GetSharedProductModifiersCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductModifier_GetSharedProductModifiersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_MoveUpCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductPropertyChoice_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductPropertyChoice_MoveDownCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_FindByProductTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_FindByProductTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductProperty_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductProperty_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_UpdateKarmaCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_UpdateKarmaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_FindByProductBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_FindByProductBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductReview_GetNotApprovedCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductReview_GetNotApprovedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductUpSell_Insert_MultipleCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductUpSell_Insert_MultipleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductUpSell_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductUpSell_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductUpSell_DeleteByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductUpSell_DeleteByProductIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductUpSell_FindByProductBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductUpSell_FindByProductBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductUpSell_GetUpSellProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductUpSell_GetUpSellProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_FindByProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_FindByProductIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_FindByQtyAndProductIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductVolumeDiscount_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductVolumeDiscount_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindNameForTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindNameForTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_AddPropertyCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_AddPropertyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_RemovePropertyCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_RemovePropertyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_MovePropertyUpCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_MovePropertyUpCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_MovePropertyDownCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_MovePropertyDownCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_UpdatePropertySortOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_UpdatePropertySortOrderCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindPropertiesForTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindPropertiesForTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_FindCountOfProductsByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_FindCountOfProductsByTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_ProductType_HasProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_ProductType_HasProductsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_WishList_AddItemToListCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_WishList_AddItemToListCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_WishList_AddItemToList_ByAccountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_WishList_AddItemToList_ByAccountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_WishList_RemoveItemFromListCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_WishList_RemoveItemFromListCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Catalog_WishList_FindByUserBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_WishList_FindByUserBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_EqualsCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_EqualsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_FindByUserIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_FromXmlStringCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_FromXmlStringCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_CopyToCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_CopyToCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_FindByBvinCompletedEventArgs)
