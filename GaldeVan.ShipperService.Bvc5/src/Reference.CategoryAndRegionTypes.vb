' Defines the data classes that carry product search filters, list-change event payloads, category
' trees, custom pages, vendor records and a country-to-region-to-county hierarchy to and from a
' remote web service through XmlSerializer. Each property reads or writes exactly one private
' backing field, with no validation, defaults or cross-field checks, so any rule on the values
' lives in the code that fills or reads these objects. XmlSerializer writes each public property
' as an element in the namespace named by the class's XmlType attribute, and the abstract bases
' list their derived types with XmlInclude so a derived instance can travel through a base-typed
' reference. Option Strict Off here only relaxes conversion checks for code in this file, which
' consists of same-typed field assignments.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductChoiceAndChoiceOptionPair
    
    ''' <summary>
    ''' Besides XML, the Serializable attribute lets formatters that copy private fields persist
    ''' this class, so renaming a backing field changes that stored form even though the XML form,
    ''' which follows the property names, stays the same.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' The option name and the choice names are stored as independent strings beside the ids;
    ''' nothing here checks that a name matches the record its id points to, so the sender must keep
    ''' them consistent.
    ''' </summary>
    Private choiceOptionNameField As String
    
    Private choiceNameField As String
    
    Private choiceDisplayNameField As String
    
    Private productChoiceIdField As String
    
    ''' <summary>
    ''' ProductChoiceId and ChoiceOptionId together identify one choice and one of its options; the
    ''' pair travels as a single element of the search criteria's ChoicesAndChoiceOptions array.
    ''' </summary>
    Private choiceOptionIdField As String
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            ' Any string is accepted, including Nothing; XmlSerializer omits an element whose
            ' string value is Nothing, so the receiver sees it as absent rather than empty.
            Me.bvinField = value
        End Set
    End Property
    
    Public Property ChoiceOptionName() As String
        Get
            Return Me.choiceOptionNameField
        End Get
        Set
            Me.choiceOptionNameField = value
        End Set
    End Property
    
    Public Property ChoiceName() As String
        Get
            Return Me.choiceNameField
        End Get
        Set
            Me.choiceNameField = value
        End Set
    End Property
    
    Public Property ChoiceDisplayName() As String
        Get
            Return Me.choiceDisplayNameField
        End Get
        Set
            Me.choiceDisplayNameField = value
        End Set
    End Property
    
    Public Property ProductChoiceId() As String
        Get
            Return Me.productChoiceIdField
        End Get
        Set
            Me.productChoiceIdField = value
        End Set
    End Property
    
    Public Property ChoiceOptionId() As String
        Get
            Return Me.choiceOptionIdField
        End Get
        Set
            Me.choiceOptionIdField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductSearchCriteria
    
    ''' <summary>
    ''' Keyword is a reference type, so leaving it Nothing keeps it out of the request entirely,
    ''' while the value-typed filters below are always written.
    ''' </summary>
    Private keywordField As String
    
    ''' <summary>
    ''' A Boolean has no unset state: the default False is sent whenever the caller does not assign
    ''' it, so an unassigned criteria object always asks for a non-exact keyword match.
    ''' </summary>
    Private keywordIsExactField As Boolean
    
    Private manufacturerIdField As String
    
    Private vendorIdField As String
    
    Private parentIdField As String
    
    ''' <summary>
    ''' Enum-typed fields are always written, holding the enum's zero value until set; XmlSerializer
    ''' throws when asked to write a value that is not a named member of the enum, so values built
    ''' by casting integers must be valid names.
    ''' </summary>
    Private statusField As ProductStatus
    
    Private inventoryStatusField As ProductInventoryStatus
    
    Private productTypeIdField As String
    
    Private categoryIdField As String
    
    Private notCategoryIdField As String
    
    ''' <summary>
    ''' MinPrice and MaxPrice default to 0 and are always sent, so a receiver cannot tell an unset
    ''' bound from a real bound of zero; nothing here keeps MinPrice at or below MaxPrice.
    ''' </summary>
    Private minPriceField As Decimal
    
    Private maxPriceField As Decimal
    
    ''' <summary>
    ''' An unassigned Date holds Date.MinValue and is still serialized, so every request carries a
    ''' CreatedAfter value even when the caller never set one.
    ''' </summary>
    Private createdAfterField As Date
    
    ''' <summary>
    ''' Both counters default to 0 and are always written; the two are independent fields, and
    ''' nothing here stops a caller from setting both at once.
    ''' </summary>
    Private itemsAddedInLastXDaysField As Integer
    
    Private lastXNumberOfItemsAddedToStoreField As Integer
    
    ''' <summary>
    ''' SortOrder and SortBy are separate enums; setting one does not change the other, and both
    ''' start at their zero member.
    ''' </summary>
    Private sortOrderField As ProductSearchCriteriaSortOrder
    
    Private sortByField As ProductSearchCriteriaSortBy
    
    ''' <summary>
    ''' Because the property carries an XmlElement attribute, each pair is written as its own
    ''' repeated element directly inside the criteria, with no wrapping list element; a Nothing
    ''' array writes no elements.
    ''' </summary>
    Private choicesAndChoiceOptionsField() As ProductChoiceAndChoiceOptionPair
    
    ''' <summary>
    ''' Both special-type filters share the SpecialProductTypes1 enum, so either can hold any of its
    ''' members and both are always sent.
    ''' </summary>
    Private specialProductTypeOneField As SpecialProductTypes1
    
    Private specialProductTypeTwoField As SpecialProductTypes1
    
    ''' <summary>
    ''' Written the same flat way as ChoicesAndChoiceOptions: one CustomProperties element per entry
    ''' and no container element.
    ''' </summary>
    Private customPropertiesField() As CustomPropertyValue
    
    Public Property Keyword() As String
        Get
            Return Me.keywordField
        End Get
        Set
            Me.keywordField = value
        End Set
    End Property
    
    Public Property KeywordIsExact() As Boolean
        Get
            Return Me.keywordIsExactField
        End Get
        Set
            Me.keywordIsExactField = value
        End Set
    End Property
    
    Public Property ManufacturerId() As String
        Get
            Return Me.manufacturerIdField
        End Get
        Set
            Me.manufacturerIdField = value
        End Set
    End Property
    
    Public Property VendorId() As String
        Get
            Return Me.vendorIdField
        End Get
        Set
            Me.vendorIdField = value
        End Set
    End Property
    
    Public Property ParentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set
            Me.parentIdField = value
        End Set
    End Property
    
    Public Property Status() As ProductStatus
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property
    
    Public Property InventoryStatus() As ProductInventoryStatus
        Get
            Return Me.inventoryStatusField
        End Get
        Set
            Me.inventoryStatusField = value
        End Set
    End Property
    
    Public Property ProductTypeId() As String
        Get
            Return Me.productTypeIdField
        End Get
        Set
            Me.productTypeIdField = value
        End Set
    End Property
    
    Public Property CategoryId() As String
        Get
            Return Me.categoryIdField
        End Get
        Set
            Me.categoryIdField = value
        End Set
    End Property
    
    Public Property NotCategoryId() As String
        Get
            Return Me.notCategoryIdField
        End Get
        Set
            Me.notCategoryIdField = value
        End Set
    End Property
    
    Public Property MinPrice() As Decimal
        Get
            Return Me.minPriceField
        End Get
        Set
            Me.minPriceField = value
        End Set
    End Property
    
    Public Property MaxPrice() As Decimal
        Get
            Return Me.maxPriceField
        End Get
        Set
            Me.maxPriceField = value
        End Set
    End Property
    
    Public Property CreatedAfter() As Date
        Get
            Return Me.createdAfterField
        End Get
        Set
            Me.createdAfterField = value
        End Set
    End Property
    
    Public Property ItemsAddedInLastXDays() As Integer
        Get
            Return Me.itemsAddedInLastXDaysField
        End Get
        Set
            Me.itemsAddedInLastXDaysField = value
        End Set
    End Property
    
    Public Property LastXNumberOfItemsAddedToStore() As Integer
        Get
            Return Me.lastXNumberOfItemsAddedToStoreField
        End Get
        Set
            Me.lastXNumberOfItemsAddedToStoreField = value
        End Set
    End Property
    
    Public Property SortOrder() As ProductSearchCriteriaSortOrder
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
    
    Public Property SortBy() As ProductSearchCriteriaSortBy
        Get
            Return Me.sortByField
        End Get
        Set
            Me.sortByField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("ChoicesAndChoiceOptions")>  _
    Public Property ChoicesAndChoiceOptions() As ProductChoiceAndChoiceOptionPair()
        Get
            ' The getter hands out the stored array itself, not a copy, so editing its elements
            ' changes this criteria object in place.
            Return Me.choicesAndChoiceOptionsField
        End Get
        Set
            ' The setter keeps the caller's array reference; later changes the caller makes to
            ' that array show up here too.
            Me.choicesAndChoiceOptionsField = value
        End Set
    End Property
    
    Public Property SpecialProductTypeOne() As SpecialProductTypes1
        Get
            Return Me.specialProductTypeOneField
        End Get
        Set
            Me.specialProductTypeOneField = value
        End Set
    End Property
    
    Public Property SpecialProductTypeTwo() As SpecialProductTypes1
        Get
            Return Me.specialProductTypeTwoField
        End Get
        Set
            Me.specialProductTypeTwoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("CustomProperties")>  _
    Public Property CustomProperties() As CustomPropertyValue()
        Get
            ' As with the other array property, the stored reference is returned, so callers share
            ' and can modify the same array.
            Return Me.customPropertiesField
        End Get
        Set
            Me.customPropertiesField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemInsertedEventArgsOfProductChoiceCombination)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemDeletedEventArgsOfProductModifierOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemInsertedEventArgsOfProductModifierOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemRemovedEventArgsOfProductChoiceInputBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemInsertedEventArgsOfProductChoiceOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemDeletedEventArgsOfProductChoiceOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemInsertedEventArgsOfProductChoiceInputBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemDeletedEventArgsOfProductChoiceInputBase))>  _
Partial Public Class EventArgs
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemDeletedEventArgsOfProductModifierOption
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' These item-event classes inherit the EventArgs class declared in this file, named by its
    ''' full namespace path so that it does not resolve to System.EventArgs, which the Imports
    ''' System line also brings into scope; that base lists every one of them with XmlInclude so
    ''' they can be read back from XML.
    ''' </summary>
    Private itemField As ProductModifierOption
    
    ''' <summary>
    ''' Index is a plain Integer that starts at 0, so a payload whose Index was never assigned looks
    ''' the same as one that refers to position 0.
    ''' </summary>
    Private indexField As Integer
    
    Public Property Item() As ProductModifierOption
        Get
            Return Me.itemField
        End Get
        Set
            ' The item reference is stored as given; a Nothing item is accepted and is simply left
            ' out of the XML.
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemInsertedEventArgsOfProductModifierOption
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Same shape as the deleted-item payload for modifier options: one item reference and one
    ''' position, with no link between them checked here.
    ''' </summary>
    Private itemField As ProductModifierOption
    
    Private indexField As Integer
    
    Public Property Item() As ProductModifierOption
        Get
            Return Me.itemField
        End Get
        Set
            ' Stores the reference without copying, so the payload and the caller share the same
            ' modifier option object.
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemDeletedEventArgsOfProductChoiceOption
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Payload for a removed choice option, holding the option and its position; the two members
    ''' are independent and are set separately.
    ''' </summary>
    Private itemField As ProductChoiceOption
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceOption
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemInsertedEventArgsOfProductChoiceOption
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Holds the inserted choice option and the position it was given, both filled by whoever
    ''' raises or deserializes the event.
    ''' </summary>
    Private itemField As ProductChoiceOption
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceOption
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemRemovedEventArgsOfProductChoiceInputBase
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Item is typed as ProductChoiceInputBase, so XmlSerializer can only write or rebuild a
    ''' derived input if that type is made known to it through an XmlInclude on the base.
    ''' </summary>
    Private itemField As ProductChoiceInputBase
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceInputBase
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemDeletedEventArgsOfProductChoiceInputBase
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Same layout as the removed-input payload; keeping deleted and removed as separate types lets
    ''' the XML type name tell the receiver which change happened.
    ''' </summary>
    Private itemField As ProductChoiceInputBase
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceInputBase
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemInsertedEventArgsOfProductChoiceInputBase
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Carries an inserted choice input and its position, following the same two-field pattern as
    ''' the other event payloads.
    ''' </summary>
    Private itemField As ProductChoiceInputBase
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceInputBase
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ItemInsertedEventArgsOfProductChoiceCombination
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.EventArgs
    
    ''' <summary>
    ''' Payload for an inserted choice combination; Index keeps the 0 default until assigned, like
    ''' the other payloads.
    ''' </summary>
    Private itemField As ProductChoiceCombination
    
    Private indexField As Integer
    
    Public Property Item() As ProductChoiceCombination
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    Public Property Index() As Integer
        Get
            Return Me.indexField
        End Get
        Set
            Me.indexField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class CategoryPeerSet
    
    ''' <summary>
    ''' These arrays have no XmlElement attribute, so each is written inside a wrapper element named
    ''' after its property with one child per Category; a Nothing array omits the wrapper while an
    ''' empty array writes an empty one.
    ''' </summary>
    Private parentsField() As Category
    
    Private peersField() As Category
    
    Private childrenField() As Category
    
    Public Property Parents() As Category()
        Get
            ' Returns the stored array reference, so the parent, peer and child arrays can be
            ' edited in place by any holder of this set.
            Return Me.parentsField
        End Get
        Set
            Me.parentsField = value
        End Set
    End Property
    
    Public Property Peers() As Category()
        Get
            Return Me.peersField
        End Get
        Set
            Me.peersField = value
        End Set
    End Property
    
    Public Property Children() As Category()
        Get
            Return Me.childrenField
        End Get
        Set
            Me.childrenField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Category")>  _
Partial Public Class Category
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase23
    
    ''' <summary>
    ''' ParentId is only a string; nothing in this class resolves it to another Category or prevents
    ''' a category from naming itself or a descendant.
    ''' </summary>
    Private parentIdField As String
    
    Private nameField As String
    
    Private descriptionField As String
    
    ''' <summary>
    ''' DisplaySortOrder is an enum while SortOrder is a separate Integer; they are unrelated
    ''' fields, and changing one leaves the other as it was.
    ''' </summary>
    Private displaySortOrderField As CategorySortOrder
    
    Private sourceTypeField As CategorySourceType
    
    Private sortOrderField As Integer
    
    Private metaKeywordsField As String
    
    Private metaDescriptionField As String
    
    Private metaTitleField As String
    
    Private imageUrlField As String
    
    Private bannerImageUrlField As String
    
    ''' <summary>
    ''' An Integer that defaults to 0 and is always serialized, so an unset count reads back as
    ''' zero.
    ''' </summary>
    Private latestProductCountField As Integer
    
    Private customPageUrlField As String
    
    ''' <summary>
    ''' Each Boolean in this class is always written, with False standing in for any flag the sender
    ''' never set.
    ''' </summary>
    Private customPageOpenInNewWindowField As Boolean
    
    Private menuOffImageUrlField As String
    
    Private menuOnImageUrlField As String
    
    Private showInTopMenuField As Boolean
    
    Private hiddenField As Boolean
    
    Private templateNameField As String
    
    Private preContentColumnIdField As String
    
    Private postContentColumnIdField As String
    
    Private rewriteUrlField As String
    
    Private showTitleField As Boolean
    
    Private criteriaField As String
    
    Private customPageIdField As String
    
    ''' <summary>
    ''' PreTransformDescription and Description are stored side by side; setting one never updates
    ''' the other, so code that changes a description must set both if the receiver relies on
    ''' either.
    ''' </summary>
    Private preTransformDescriptionField As String
    
    ''' <summary>
    ''' Keywords is a separate string from MetaKeywords; the two are never copied into each other
    ''' here.
    ''' </summary>
    Private keywordsField As String
    
    Public Property ParentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set
            ' Stores the value unchanged; Category lives in its own XML namespace, distinct from
            ' the search criteria types, so renaming the class or namespace changes the elements
            ' the service expects.
            Me.parentIdField = value
        End Set
    End Property
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    Public Property DisplaySortOrder() As CategorySortOrder
        Get
            Return Me.displaySortOrderField
        End Get
        Set
            Me.displaySortOrderField = value
        End Set
    End Property
    
    Public Property SourceType() As CategorySourceType
        Get
            Return Me.sourceTypeField
        End Get
        Set
            Me.sourceTypeField = value
        End Set
    End Property
    
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
    
    Public Property MetaKeywords() As String
        Get
            Return Me.metaKeywordsField
        End Get
        Set
            Me.metaKeywordsField = value
        End Set
    End Property
    
    Public Property MetaDescription() As String
        Get
            Return Me.metaDescriptionField
        End Get
        Set
            Me.metaDescriptionField = value
        End Set
    End Property
    
    Public Property MetaTitle() As String
        Get
            Return Me.metaTitleField
        End Get
        Set
            Me.metaTitleField = value
        End Set
    End Property
    
    Public Property ImageUrl() As String
        Get
            Return Me.imageUrlField
        End Get
        Set
            Me.imageUrlField = value
        End Set
    End Property
    
    Public Property BannerImageUrl() As String
        Get
            Return Me.bannerImageUrlField
        End Get
        Set
            Me.bannerImageUrlField = value
        End Set
    End Property
    
    Public Property LatestProductCount() As Integer
        Get
            Return Me.latestProductCountField
        End Get
        Set
            Me.latestProductCountField = value
        End Set
    End Property
    
    Public Property CustomPageUrl() As String
        Get
            Return Me.customPageUrlField
        End Get
        Set
            Me.customPageUrlField = value
        End Set
    End Property
    
    Public Property CustomPageOpenInNewWindow() As Boolean
        Get
            Return Me.customPageOpenInNewWindowField
        End Get
        Set
            Me.customPageOpenInNewWindowField = value
        End Set
    End Property
    
    Public Property MenuOffImageUrl() As String
        Get
            Return Me.menuOffImageUrlField
        End Get
        Set
            Me.menuOffImageUrlField = value
        End Set
    End Property
    
    Public Property MenuOnImageUrl() As String
        Get
            Return Me.menuOnImageUrlField
        End Get
        Set
            Me.menuOnImageUrlField = value
        End Set
    End Property
    
    Public Property ShowInTopMenu() As Boolean
        Get
            Return Me.showInTopMenuField
        End Get
        Set
            Me.showInTopMenuField = value
        End Set
    End Property
    
    Public Property Hidden() As Boolean
        Get
            Return Me.hiddenField
        End Get
        Set
            Me.hiddenField = value
        End Set
    End Property
    
    Public Property TemplateName() As String
        Get
            Return Me.templateNameField
        End Get
        Set
            Me.templateNameField = value
        End Set
    End Property
    
    Public Property PreContentColumnId() As String
        Get
            Return Me.preContentColumnIdField
        End Get
        Set
            Me.preContentColumnIdField = value
        End Set
    End Property
    
    Public Property PostContentColumnId() As String
        Get
            Return Me.postContentColumnIdField
        End Get
        Set
            Me.postContentColumnIdField = value
        End Set
    End Property
    
    Public Property RewriteUrl() As String
        Get
            Return Me.rewriteUrlField
        End Get
        Set
            Me.rewriteUrlField = value
        End Set
    End Property
    
    Public Property ShowTitle() As Boolean
        Get
            Return Me.showTitleField
        End Get
        Set
            Me.showTitleField = value
        End Set
    End Property
    
    Public Property Criteria() As String
        Get
            Return Me.criteriaField
        End Get
        Set
            Me.criteriaField = value
        End Set
    End Property
    
    Public Property CustomPageId() As String
        Get
            Return Me.customPageIdField
        End Get
        Set
            Me.customPageIdField = value
        End Set
    End Property
    
    Public Property PreTransformDescription() As String
        Get
            Return Me.preTransformDescriptionField
        End Get
        Set
            Me.preTransformDescriptionField = value
        End Set
    End Property
    
    Public Property Keywords() As String
        Get
            Return Me.keywordsField
        End Get
        Set
            Me.keywordsField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Category"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Category))>  _
Partial Public MustInherit Class BusinessEntityBase23
    
    ''' <summary>
    ''' The XmlType attribute maps this class to the XML name BusinessEntityBase within the category
    ''' namespace; several classes in this file share that XML name in different namespaces, and
    ''' only the numeric suffix tells them apart in code.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' LastUpdated is a Date with no unset state, so an entity that never had it assigned is sent
    ''' with Date.MinValue.
    ''' </summary>
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            ' Being MustInherit, this base is never created directly; XmlSerializer builds the
            ' Category listed in its XmlInclude when it reads an element typed with this base.
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class TripleDesEncryption
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/CustomPage"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomPage))>  _
Partial Public MustInherit Class BusinessEntityBase22
    
    ''' <summary>
    ''' Same Bvin and LastUpdated pair as the category base, but bound to the custom page namespace,
    ''' so CustomPage elements carry that namespace instead.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            ' Any string is accepted as the identifier; no uniqueness or format is enforced here.
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/CustomPage")>  _
Partial Public Class CustomPage
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase22
    
    ''' <summary>
    ''' CustomPage keeps Name and MenuName as separate strings, so the menu label does not follow a
    ''' change to the page name.
    ''' </summary>
    Private nameField As String
    
    Private contentField As String
    
    Private menuNameField As String
    
    ''' <summary>
    ''' ShowInTopMenu and ShowInBottomMenu are independent flags; both default to False and both are
    ''' always sent.
    ''' </summary>
    Private showInTopMenuField As Boolean
    
    Private showInBottomMenuField As Boolean
    
    ''' <summary>
    ''' PreTransformContent is kept apart from Content, and neither setter touches the other field.
    ''' </summary>
    Private preTransformContentField As String
    
    Private metaDescriptionField As String
    
    Private metaKeywordsField As String
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Content() As String
        Get
            Return Me.contentField
        End Get
        Set
            Me.contentField = value
        End Set
    End Property
    
    Public Property MenuName() As String
        Get
            Return Me.menuNameField
        End Get
        Set
            Me.menuNameField = value
        End Set
    End Property
    
    Public Property ShowInTopMenu() As Boolean
        Get
            Return Me.showInTopMenuField
        End Get
        Set
            Me.showInTopMenuField = value
        End Set
    End Property
    
    Public Property ShowInBottomMenu() As Boolean
        Get
            Return Me.showInBottomMenuField
        End Get
        Set
            Me.showInBottomMenuField = value
        End Set
    End Property
    
    Public Property PreTransformContent() As String
        Get
            Return Me.preTransformContentField
        End Get
        Set
            Me.preTransformContentField = value
        End Set
    End Property
    
    Public Property MetaDescription() As String
        Get
            Return Me.metaDescriptionField
        End Get
        Set
            Me.metaDescriptionField = value
        End Set
    End Property
    
    Public Property MetaKeywords() As String
        Get
            Return Me.metaKeywordsField
        End Get
        Set
            Me.metaKeywordsField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/Country"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Country))>  _
Partial Public MustInherit Class BusinessEntityBase21
    
    ''' <summary>
    ''' Country base mapped to BusinessEntityBase in the country namespace; its XmlInclude names
    ''' Country, the derived type built when such an element is read.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like the other bases, LastUpdated is always serialized, defaulting to Date.MinValue.
    ''' </summary>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/Country")>  _
Partial Public Class Country
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase21
    
    Private cultureCodeField As String
    
    Private displayNameField As String
    
    ''' <summary>
    ''' Active is a plain Boolean, always written, with no effect on Regions or any other field of
    ''' this object.
    ''' </summary>
    Private activeField As Boolean
    
    ''' <summary>
    ''' The three ISO code fields are strings, so IsoNumeric keeps any leading zeros the sender
    ''' supplies and no length or format check is made.
    ''' </summary>
    Private isoCodeField As String
    
    Private isoAlpha3Field As String
    
    Private isoNumericField As String
    
    ''' <summary>
    ''' Regions is written as a wrapper element with one child per Region; each Region can in turn
    ''' carry its own Counties, so one Country can serialize a whole three-level tree.
    ''' </summary>
    Private regionsField() As Region
    
    ''' <summary>
    ''' SampleCurrency and SampleNameAndCurrency are stored separately; neither is built from
    ''' DisplayName or CultureCode here.
    ''' </summary>
    Private sampleCurrencyField As String
    
    Private sampleNameAndCurrencyField As String
    
    Public Property CultureCode() As String
        Get
            Return Me.cultureCodeField
        End Get
        Set
            Me.cultureCodeField = value
        End Set
    End Property
    
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    Public Property Active() As Boolean
        Get
            Return Me.activeField
        End Get
        Set
            Me.activeField = value
        End Set
    End Property
    
    Public Property IsoCode() As String
        Get
            Return Me.isoCodeField
        End Get
        Set
            Me.isoCodeField = value
        End Set
    End Property
    
    Public Property IsoAlpha3() As String
        Get
            Return Me.isoAlpha3Field
        End Get
        Set
            Me.isoAlpha3Field = value
        End Set
    End Property
    
    Public Property IsoNumeric() As String
        Get
            Return Me.isoNumericField
        End Get
        Set
            Me.isoNumericField = value
        End Set
    End Property
    
    Public Property Regions() As Region()
        Get
            ' Returns the live array, so adding or replacing regions through it changes this
            ' country directly.
            Return Me.regionsField
        End Get
        Set
            Me.regionsField = value
        End Set
    End Property
    
    Public Property SampleCurrency() As String
        Get
            Return Me.sampleCurrencyField
        End Get
        Set
            Me.sampleCurrencyField = value
        End Set
    End Property
    
    Public Property SampleNameAndCurrency() As String
        Get
            Return Me.sampleNameAndCurrencyField
        End Get
        Set
            Me.sampleNameAndCurrencyField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/Region")>  _
Partial Public Class Region
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase19
    
    Private nameField As String
    
    Private abbreviationField As String
    
    ''' <summary>
    ''' CountryId is a string held apart from the Country whose Regions array contains this region;
    ''' nothing keeps the two in agreement.
    ''' </summary>
    Private countryIdField As String
    
    ''' <summary>
    ''' Counties is serialized as a wrapped list like Regions; a Nothing array leaves the wrapper
    ''' out.
    ''' </summary>
    Private countiesField() As County
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Abbreviation() As String
        Get
            Return Me.abbreviationField
        End Get
        Set
            Me.abbreviationField = value
        End Set
    End Property
    
    Public Property CountryId() As String
        Get
            Return Me.countryIdField
        End Get
        Set
            Me.countryIdField = value
        End Set
    End Property
    
    Public Property Counties() As County()
        Get
            ' Hands back the stored array reference without copying.
            Return Me.countiesField
        End Get
        Set
            Me.countiesField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/County")>  _
Partial Public Class County
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase20
    
    Private nameField As String
    
    ''' <summary>
    ''' RegionId mirrors CountryId one level down: a plain string not checked against the Region
    ''' that holds this county.
    ''' </summary>
    Private regionIdField As String
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property RegionId() As String
        Get
            Return Me.regionIdField
        End Get
        Set
            Me.regionIdField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/County"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(County))>  _
Partial Public MustInherit Class BusinessEntityBase20
    
    ''' <summary>
    ''' Base for County, mapped to BusinessEntityBase in the county namespace; it cannot be created
    ''' directly because it is MustInherit.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Content/Region"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Region))>  _
Partial Public MustInherit Class BusinessEntityBase19
    
    ''' <summary>
    ''' Base for Region in the region namespace; each level of the geography hierarchy has its own
    ''' base so each keeps its own XML namespace.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Vendor"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Vendor)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VendorManufacturerBase2))>  _
Partial Public MustInherit Class BusinessEntityBase18
    
    ''' <summary>
    ''' This base lists both Vendor and VendorManufacturerBase2 with XmlInclude, so either type can
    ''' be rebuilt from an element typed as this base.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VendorManufacturerBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Vendor"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Vendor))>  _
Partial Public Class VendorManufacturerBase2
    Inherits GaldeVan.ShipperService.Bvc5.BVC5Services3.BusinessEntityBase18
    
    ''' <summary>
    ''' Unlike the MustInherit bases, this class can be created and serialized on its own; it also
    ''' names Vendor with XmlInclude so a Vendor instance is written with its own type.
    ''' </summary>
    Private displayNameField As String
    
    ''' <summary>
    ''' EmailAddress is stored as given, with no format check.
    ''' </summary>
    Private emailAddressField As String
    
    ''' <summary>
    ''' Address is an object reference; a Nothing address is omitted from the XML and the getter
    ''' returns the same instance it was given.
    ''' </summary>
    Private addressField As Address
    
    ''' <summary>
    ''' DropShipEmailTemplateId is only an identifier string; nothing here checks that a template
    ''' with that id exists.
    ''' </summary>
    Private dropShipEmailTemplateIdField As String
    
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    Public Property EmailAddress() As String
        Get
            Return Me.emailAddressField
        End Get
        Set
            Me.emailAddressField = value
        End Set
    End Property
    
    Public Property Address() As Address
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
        End Set
    End Property
    
    Public Property DropShipEmailTemplateId() As String
        Get
            Return Me.dropShipEmailTemplateIdField
        End Get
        Set
            Me.dropShipEmailTemplateIdField = value
        End Set
    End Property
End Class
