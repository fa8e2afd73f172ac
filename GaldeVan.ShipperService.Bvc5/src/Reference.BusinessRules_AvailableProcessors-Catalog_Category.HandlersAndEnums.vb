' Declares two enumerations and a series of delegate types. XmlSerializer maps
' AffiliateCommissionType and AffiliateQuestionType to text values, each in its own XML namespace
' given by its XmlType attribute. Each delegate has the completion-event shape of a sender object
' plus an arguments type specific to one remote operation, grouped here by business-rules and
' catalog-category areas.
Option Strict Off

Imports System
Imports System.CodeDom.Compiler
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Defines the different application-supported commission calculation types.
''' </summary>
<GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 SerializableAttribute(),  _
 XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/AffiliateCommissionType")>  _
Public Enum AffiliateCommissionType

    ''' <summary>
    ''' XmlSerializer writes enum members by name, so None, PercentageCommission and
    ''' FlatRateCommission travel as exactly those strings; renaming a member changes the wire
    ''' value. The implicit numeric values are 0, 1 and 2 in declaration order, so a variable of
    ''' this type that was never assigned reads as None. Inserting a member shifts the numbers of
    ''' the members after it, but not their XML text.
    ''' </summary>
    None

    PercentageCommission

    FlatRateCommission
End Enum

''' <summary>
''' Defines question types
''' </summary>
<GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 SerializableAttribute(),  _
 XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum AffiliateQuestionType

    ''' <summary>
    ''' A text string entered by the visitor
    ''' </summary>
    FreeAnswer

    ''' <summary>
    ''' A single-select from among an externally-provided set of options
    ''' </summary>
    MultipleChoice
End Enum

''' <summary>
''' In this completion-event shape, sender is the object raising the event and e carries the outcome
''' of one call. Because sender is typed Object, one handler can serve several sources but must cast
''' sender before using it.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompletedEventArgs)

''' <summary>
''' Each operation gets its own delegate because its arguments type differs. A single handler can
''' still serve several of these events if its second parameter is declared as a shared base type,
''' since VB relaxed delegate conversion accepts a wider parameter.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_DeleteCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_FindByBvinCompletedEventArgs)

''' <summary>
''' With relaxed delegate conversion, AddHandler also accepts a method that takes no parameters at
''' all, for callers that only need to know the call finished.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_FindByWorkFlowIdCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_FindByWorkFlowIdCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_InsertCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_MoveDownCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_MoveUpCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_WorkFlowStep_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_WorkFlowStep_UpdateCompletedEventArgs)

''' <summary>
''' When several handlers are attached to one event of these types, they run in the order they were
''' added. An exception thrown by one stops the handlers after it from running.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_DeleteCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_FindAllCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_FindByBvinCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_FindByNameCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_FindByNameCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_FindByWorkflowTypeCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_FindByWorkflowTypeCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_InsertCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_RunByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_RunByBvinCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_RunByNameCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_RunByNameCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_RunCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_RunCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub BusinessRules_Workflow_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As BusinessRules_Workflow_UpdateCompletedEventArgs)

''' <summary>
''' AddHandler with AddressOf builds a delegate that holds a reference to the target object. That
''' object therefore stays reachable for as long as the event source holds the handler.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_AddProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_AddProductCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_CategoryNameExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_CategoryNameExistsCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_DeleteAllAssociatedProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_DeleteAllAssociatedProductsCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_DeleteAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_DeleteAllCompletedEventArgs)

''' <summary>
''' RemoveHandler removes only a delegate for the same method on the same instance. A lambda written
''' out again at the removal site is a different delegate and removes nothing.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_DeleteCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindAllCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindAllProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindAllProductsCompletedEventArgs)

''' <summary>
''' The paging variant has its own delegate because its arguments type is separate from the
''' FindAllProducts one; a handler for one cannot be attached to the other unless its parameter is
''' widened.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindAllProducts_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindAllProducts_WithPagingCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindByBvinCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindByTypeCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindChildrenCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindChildrenCompletedEventArgs)

''' <summary>
''' Likewise, FindChildren and its paging variant use distinct arguments types, so each needs its
''' own handler signature.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindChildren_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindChildren_WithPagingCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindMenuCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindMenuCategoriesCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindNeighborsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindNeighborsCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_FindParentsToRootCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_FindParentsToRootCompletedEventArgs)

''' <summary>
''' GetRowCount and its inactive-option variant are distinct operations with distinct arguments
''' types, and so have distinct delegates.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_GetRowCountCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_GetRowCount_WithInactiveOptionCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_GetRowCount_WithInactiveOptionCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_InsertCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_ListFullTreeWithIndentsCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_ListFullTreeWithIndentsCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_MoveDownCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_MoveProductDownCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_MoveProductDownCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_MoveProductUpCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_MoveProductUpCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_MoveUpCompletedEventArgs)

''' <summary>
''' RegenerateDynamicCategories and its WithState variant each take a different arguments type;
''' attaching a handler to the wrong event fails at compile time unless the parameter is widened.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_RegenerateDynamicCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_RegenerateDynamicCategoriesCompletedEventArgs)

<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEventArgs)

''' <summary>
''' Last delegate in this catalog-category group; like the others, it is bound only by the type of
''' its arguments and says nothing about the thread its handler runs on.
''' </summary>
<GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Delegate Sub Catalog_Category_RemoveProductCompletedEventHandler(ByVal sender As Object, ByVal e As Catalog_Category_RemoveProductCompletedEventArgs)
