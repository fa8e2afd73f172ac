
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceCombination1)),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ManagedDataBusinessEntityBaseOfProductChoiceCombination")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceCombination1
    Inherits BusinessEntityBase3
    
    ''' <summary>
    ''' Backing value for MarkedAsDeleted. It starts False, and within this class only the property
    ''' reads or writes it, so whatever the caller last assigned is exactly what gets serialized.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' Saved starts False on a new instance. As a plain Boolean with no paired Specified member,
    ''' XmlSerializer writes it on every serialization rather than leaving it out.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' SortOrder starts at 0 and has no enforced range, so negative numbers or duplicates among
    ''' sibling combinations are stored as given.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            ' Returns the stored flag as it is; nothing here works it out from other state.
            Return Me.markedAsDeletedField
        End Get
        Set
            ' Plain assignment with no check or change notification, so setting the same value
            ' twice has no extra effect.
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            ' Returns the stored integer; any ordering of siblings by this number is done by the
            ' code that reads it.
            Return Me.sortOrderField
        End Get
        Set
            ' Accepts any Integer, including 0 and negatives, with no clamping.
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ProductChoiceCombination")>  _
Partial Public Class ProductChoiceCombination1
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceCombination1
    
    ''' <summary>
    ''' Holds the caller's array itself, not a copy. Because the getter returns this same reference,
    ''' editing an element through ChoiceOptionIds changes this object without going through the
    ''' setter. It is Nothing until assigned or deserialized.
    ''' </summary>
    Private choiceOptionIdsField() As String
    
    ''' <summary>
    ''' Selected is False until set; nothing in this class ties it to the contents of
    ''' ChoiceOptionIds.
    ''' </summary>
    Private selectedField As Boolean
    
    '''<remarks/>
    Public Property ChoiceOptionIds() As String()
        Get
            ' Gives back Nothing when no array was ever set, but a zero-length array when an empty
            ' one was. Callers that loop over the result need to handle the Nothing case first.
            Return Me.choiceOptionIdsField
        End Get
        Set
            ' Stores the reference unchanged, so later edits to the caller's array also show
            ' through this property.
            Me.choiceOptionIdsField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Selected() As Boolean
        Get
            ' Returns the flag exactly as last stored.
            Return Me.selectedField
        End Get
        Set
            ' Any Boolean is accepted; no other combination is cleared when this one is set True.
            Me.selectedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase1)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ManagedDataBusinessEntityBaseOfProductChoiceInputBase")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceInputBase1
    Inherits BusinessEntityBase3
    
    ''' <summary>
    ''' Same deletion-flag pattern as the combination base above, defaulting to False, but inherited
    ''' by choices and modifiers instead.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until assigned; because it is a Boolean with no Specified companion, it is always
    ''' present in the serialized XML.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Integer order key starting at 0; this class does not compare it against other items.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            ' Returns the stored flag.
            Return Me.markedAsDeletedField
        End Get
        Set
            ' Stores the value with no side effects.
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            ' Returns the stored sort key unchanged.
            Return Me.sortOrderField
        End Get
        Set
            ' Any Integer is kept as given, so two inputs can end up with the same SortOrder.
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice1)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ProductChoiceInputBase")>  _
Partial Public MustInherit Class ProductChoiceInputBase1
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceInputBase1
    
    ''' <summary>
    ''' Name is Nothing by default. XmlSerializer omits the element for a Nothing string instead of
    ''' writing an empty one, so a reader can tell an unset Name from an empty one.
    ''' </summary>
    Private nameField As String
    
    ''' <summary>
    ''' Kept separately from Name, so the two can differ; nothing here keeps them in step.
    ''' </summary>
    Private displayNameField As String
    
    ''' <summary>
    ''' IsShared is False unless set; this class stores the flag but does not act on it.
    ''' </summary>
    Private isSharedField As Boolean
    
    ''' <summary>
    ''' Type is free-form text. No list of allowed values is checked, so any string, including
    ''' Nothing, is stored and sent.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' Parent product id held as a plain string; no reference to a product object is kept, and the
    ''' id is not looked up or checked here.
    ''' </summary>
    Private parentProductIdField As String
    
    '''<remarks/>
    Public Property Name() As String
        Get
            ' Returns Nothing if no name was ever assigned.
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            ' Stores the display text as given, with no trimming.
            Me.displayNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsShared() As Boolean
        Get
            Return Me.isSharedField
        End Get
        Set
            Me.isSharedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set
            ' Accepts any string for Type, including an empty one.
            Me.typeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ParentProductId() As String
        Get
            Return Me.parentProductIdField
        End Get
        Set
            ' Stores the id as given; changing it does not move the choice anywhere else, it only
            ' changes what is serialized.
            Me.parentProductIdField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ProductChoice")>  _
Partial Public Class ProductChoice1
    Inherits ProductChoiceInputBase1
    
    ''' <summary>
    ''' Option array whose element type is declared with its own XmlType namespace, so the members
    ''' of each option are written under that namespace rather than this class's. It starts as
    ''' Nothing.
    ''' </summary>
    Private choiceOptionsField() As ProductChoiceOption
    
    '''<remarks/>
    Public Property ChoiceOptions() As ProductChoiceOption()
        Get
            ' Returns the stored array reference, or Nothing if none was set.
            Return Me.choiceOptionsField
        End Get
        Set
            ' Keeps the caller's array reference; the options are not copied or checked against
            ' this choice.
            Me.choiceOptionsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoiceOption")>  _
Partial Public Class ProductChoiceOption
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceOption
    
    ''' <summary>
    ''' String id of the owning choice. Nothing here checks that it matches the ProductChoice1 whose
    ''' ChoiceOptions array holds this option.
    ''' </summary>
    Private parentChoiceIDField As String
    
    ''' <summary>
    ''' Text for the option, Nothing until assigned.
    ''' </summary>
    Private displayTextField As String
    
    ''' <summary>
    ''' Nothing here limits IsDefault to one option per choice; several options in the same array
    ''' can each hold True.
    ''' </summary>
    Private isDefaultField As Boolean
    
    ''' <summary>
    ''' IsNull is an ordinary stored Boolean, separate from whether the option object itself is
    ''' Nothing.
    ''' </summary>
    Private isNullField As Boolean
    
    '''<remarks/>
    Public Property ParentChoiceID() As String
        Get
            ' Returns the parent id as stored.
            Return Me.parentChoiceIDField
        End Get
        Set
            Me.parentChoiceIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DisplayText() As String
        Get
            Return Me.displayTextField
        End Get
        Set
            Me.displayTextField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsDefault() As Boolean
        Get
            Return Me.isDefaultField
        End Get
        Set
            ' Stores the default flag without touching sibling options.
            Me.isDefaultField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsNull() As Boolean
        Get
            Return Me.isNullField
        End Get
        Set
            ' Stores the flag as given.
            Me.isNullField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceOption)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoiceOption")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceOption
    Inherits BusinessEntityBase2
    
    ''' <summary>
    ''' Deletion flag for choice options. This base inherits BusinessEntityBase2 below, not
    ''' BusinessEntityBase3, so its Bvin and LastUpdated come from that class.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' Saved flag for an option, False until assigned.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Option ordering key, 0 by default, with no range check.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            ' Plain store with no side effects.
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            ' Any Integer is accepted.
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceOption)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoiceOption", TypeName:="BusinessEntityBase")>  _
Partial Public MustInherit Class BusinessEntityBase2
    
    ''' <summary>
    ''' Bvin is the string identifier. It is Nothing until set and has no format check, so an empty
    ''' string is stored like any other value.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' LastUpdated is a Date value type, so an unset field holds Date.MinValue rather than Nothing.
    ''' XmlSerializer still writes that value, so readers cannot tell an unset time from one that
    ''' was set to it.
    ''' </summary>
    Private lastUpdatedField As Date
    
    '''<remarks/>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            ' Stores the identifier as given; changing it does not update any object that refers
            ' to the old value.
            Me.bvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            ' Stores the time exactly as supplied; no clock is read and nothing converts between
            ' time zones here.
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product", TypeName:="ProductModifier")>  _
Partial Public Class ProductModifier1
    Inherits ProductChoiceInputBase1
    
    ''' <summary>
    ''' Required is False by default. This class does not check whether an option has been picked
    ''' when it is True.
    ''' </summary>
    Private requiredField As Boolean
    
    ''' <summary>
    ''' Array of modifier options, Nothing until set, held by reference like the other arrays in
    ''' these types.
    ''' </summary>
    Private modifierOptionsField() As ProductModifierOption
    
    '''<remarks/>
    Public Property Required() As Boolean
        Get
            Return Me.requiredField
        End Get
        Set
            ' Stores the flag as given.
            Me.requiredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ModifierOptions() As ProductModifierOption()
        Get
            Return Me.modifierOptionsField
        End Get
        Set
            ' Keeps the caller's array; its options are not checked against this modifier.
            Me.modifierOptionsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductModifierOption")>  _
Partial Public Class ProductModifierOption
    Inherits ManagedDataBusinessEntityBaseOfProductModifierOption
    
    ''' <summary>
    ''' Id of the owning modifier as a string, not checked against the ProductModifier1 holding this
    ''' option.
    ''' </summary>
    Private modifierIDField As String
    
    Private displayTextField As String
    
    ''' <summary>
    ''' IsDefault can be True on more than one option in the same array; nothing here stops it.
    ''' </summary>
    Private isDefaultField As Boolean
    
    Private isNullField As Boolean
    
    ''' <summary>
    ''' Decimal keeps exact base-ten amounts, so 0.10 added ten times gives exactly 1.00. The value
    ''' starts at 0, and negative values are stored as given.
    ''' </summary>
    Private priceAdjustmentField As Decimal
    
    ''' <summary>
    ''' Shipping adjustment, 0 by default. No sign or range is enforced.
    ''' </summary>
    Private shippingAdjustmentField As Decimal
    
    ''' <summary>
    ''' Weight adjustment, also 0 by default and unrestricted. Units are not recorded in this type.
    ''' </summary>
    Private weightAdjustmentField As Decimal
    
    '''<remarks/>
    Public Property ModifierID() As String
        Get
            Return Me.modifierIDField
        End Get
        Set
            Me.modifierIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DisplayText() As String
        Get
            Return Me.displayTextField
        End Get
        Set
            Me.displayTextField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsDefault() As Boolean
        Get
            Return Me.isDefaultField
        End Get
        Set
            Me.isDefaultField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsNull() As Boolean
        Get
            Return Me.isNullField
        End Get
        Set
            Me.isNullField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PriceAdjustment() As Decimal
        Get
            ' Returns the stored Decimal; it is not added to any base price here.
            Return Me.priceAdjustmentField
        End Get
        Set
            ' Accepts any Decimal, including negatives, without rounding.
            Me.priceAdjustmentField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ShippingAdjustment() As Decimal
        Get
            Return Me.shippingAdjustmentField
        End Get
        Set
            Me.shippingAdjustmentField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property WeightAdjustment() As Decimal
        Get
            Return Me.weightAdjustmentField
        End Get
        Set
            Me.weightAdjustmentField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifierOption)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductModifierOption")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductModifierOption
    Inherits BusinessEntityBase1
    
    ''' <summary>
    ''' Deletion flag for modifier options. This base inherits BusinessEntityBase1, which supplies
    ''' the option's Bvin and LastUpdated.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until assigned.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Ordering key for modifier options, starting at 0.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductModifierOption)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifierOption)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductModifierOption", TypeName:="BusinessEntityBase")>  _
Partial Public MustInherit Class BusinessEntityBase1
    
    ''' <summary>
    ''' Identifier string for modifier options, Nothing until set and not checked for format.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' Date value type holding Date.MinValue until assigned, as in the other entity bases here.
    ''' </summary>
    Private lastUpdatedField As Date
    
    '''<remarks/>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomizableManagedDataBusinessEntityBaseOfInternalProduct)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InternalProduct)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Partial Public MustInherit Class CustomizableBusinessEntityBase
    Inherits BusinessEntityBase3
    
    ''' <summary>
    ''' Array of custom properties held by reference, Nothing until set. Every type that inherits
    ''' this class shares this slot.
    ''' </summary>
    Private customPropertiesField() As CustomProperty
    
    '''<remarks/>
    Public Property CustomProperties() As CustomProperty()
        Get
            ' Returns the same array instance, so adding or replacing entries in place changes
            ' this entity.
            Return Me.customPropertiesField
        End Get
        Set
            ' Stores the array without copying or checking for duplicate keys.
            Me.customPropertiesField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Partial Public Class CustomProperty
    
    ''' <summary>
    ''' String that groups custom properties by owner; no format is checked.
    ''' </summary>
    Private developerIdField As String
    
    ''' <summary>
    ''' Key is not required to be unique. Two entries with the same Key in one CustomProperties
    ''' array are both kept and both serialized.
    ''' </summary>
    Private keyField As String
    
    ''' <summary>
    ''' Value is always a string, so numbers or flags stored here must be turned into and parsed
    ''' back from text by the caller.
    ''' </summary>
    Private valueField As String
    
    '''<remarks/>
    Public Property DeveloperId() As String
        Get
            Return Me.developerIdField
        End Get
        Set
            Me.developerIdField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Key() As String
        Get
            Return Me.keyField
        End Get
        Set
            ' Stores the key as given; no case folding or trimming is done.
            Me.keyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' Stores the value as given, including Nothing, which XmlSerializer then leaves out.
            Me.valueField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InternalProduct)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Partial Public MustInherit Class CustomizableManagedDataBusinessEntityBaseOfInternalProduct
    Inherits CustomizableBusinessEntityBase
    
    ''' <summary>
    ''' Deletion flag for the product-level entity. Because this class inherits
    ''' CustomizableBusinessEntityBase, it also carries CustomProperties.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Sort key starting at 0, with no range check.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductInput")>  _
Partial Public Class ProductInput
    Inherits ProductChoiceInputBase2
    
    ''' <summary>
    ''' Default value kept as text, Nothing until set; nothing checks that it suits the input's
    ''' Type.
    ''' </summary>
    Private defaultValueField As String
    
    '''<remarks/>
    Public Property DefaultValue() As String
        Get
            Return Me.defaultValueField
        End Get
        Set
            ' Stores the default without checking it.
            Me.defaultValueField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductInput)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductInput", TypeName:="ProductChoiceInputBase")>  _
Partial Public MustInherit Class ProductChoiceInputBase2
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceInputBase2
    
    ''' <summary>
    ''' Same shape as ProductChoiceInputBase1's Name, but the XmlType attribute puts this class in a
    ''' different namespace, so the two are separate types and cannot be assigned to each other.
    ''' </summary>
    Private nameField As String
    
    Private displayNameField As String
    
    ''' <summary>
    ''' IsShared flag, False unless set.
    ''' </summary>
    Private isSharedField As Boolean
    
    ''' <summary>
    ''' Free-form type string with no allowed-value check.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' Parent product id as plain text, not looked up here.
    ''' </summary>
    Private parentProductIdField As String
    
    '''<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsShared() As Boolean
        Get
            Return Me.isSharedField
        End Get
        Set
            Me.isSharedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ParentProductId() As String
        Get
            Return Me.parentProductIdField
        End Get
        Set
            Me.parentProductIdField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase2)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductInput)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductInput", TypeName:="ManagedDataBusinessEntityBaseOfProductChoiceInputBase")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceInputBase2
    Inherits BusinessEntityBase5
    
    ''' <summary>
    ''' Deletion flag in the ProductInput branch of the hierarchy. This base inherits
    ''' BusinessEntityBase5.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until set; it is always written because it has no Specified companion.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Integer order key, 0 by default.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase2)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceInputBase2)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductInput)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductInput", TypeName:="BusinessEntityBase")>  _
Partial Public MustInherit Class BusinessEntityBase5
    
    ''' <summary>
    ''' Identifier for the ProductInput branch; Nothing until assigned.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' Holds Date.MinValue until assigned.
    ''' </summary>
    Private lastUpdatedField As Date
    
    '''<remarks/>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductReview
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Reviewer id as a string; no user lookup happens here.
    ''' </summary>
    Private userIDField As String
    
    ''' <summary>
    ''' Id of the reviewed product. It is kept apart from ProductName, and nothing here keeps the
    ''' two in agreement.
    ''' </summary>
    Private productBvinField As String
    
    ''' <summary>
    ''' Date value type, so an unset review time is Date.MinValue and is still serialized.
    ''' </summary>
    Private reviewDateField As Date
    
    ''' <summary>
    ''' Holds a ProductReviewRating value. An unassigned field holds the enum's zero value, since
    ''' enums default to zero.
    ''' </summary>
    Private ratingField As ProductReviewRating
    
    ''' <summary>
    ''' Karma is an unbounded Integer starting at 0; increments and limits are up to the callers.
    ''' </summary>
    Private karmaField As Integer
    
    ''' <summary>
    ''' Review text, Nothing until set, with no length limit in this type.
    ''' </summary>
    Private descriptionField As String
    
    ''' <summary>
    ''' Approved is False for a new instance, so a review object is unapproved unless a caller sets
    ''' it.
    ''' </summary>
    Private approvedField As Boolean
    
    ''' <summary>
    ''' Product name copied as text. Editing it here does not rename the product.
    ''' </summary>
    Private productNameField As String
    
    '''<remarks/>
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ProductBvin() As String
        Get
            Return Me.productBvinField
        End Get
        Set
            Me.productBvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ReviewDate() As Date
        Get
            Return Me.reviewDateField
        End Get
        Set
            Me.reviewDateField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Rating() As ProductReviewRating
        Get
            Return Me.ratingField
        End Get
        Set
            ' Stores any ProductReviewRating value, including one with no named member.
            Me.ratingField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Karma() As Integer
        Get
            Return Me.karmaField
        End Get
        Set
            ' Accepts any Integer, including negatives.
            Me.karmaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Approved() As Boolean
        Get
            Return Me.approvedField
        End Get
        Set
            ' Plain store; approval has no other effect inside this class.
            Me.approvedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ProductName() As String
        Get
            Return Me.productNameField
        End Get
        Set
            Me.productNameField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductChoice
    Inherits ProductChoiceInputBase
    
    ''' <summary>
    ''' Options array for this namespace's choice type, Nothing until set. Its element type is the
    ''' same ProductChoiceOption used by ProductChoice1.
    ''' </summary>
    Private choiceOptionsField() As ProductChoiceOption
    
    '''<remarks/>
    Public Property ChoiceOptions() As ProductChoiceOption()
        Get
            Return Me.choiceOptionsField
        End Get
        Set
            Me.choiceOptionsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public MustInherit Class ProductChoiceInputBase
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceInputBase
    
    ''' <summary>
    ''' Name for the web-service variant of a choice input. Nothing until set, and left out of the
    ''' XML while it is Nothing.
    ''' </summary>
    Private nameField As String
    
    Private displayNameField As String
    
    ''' <summary>
    ''' Boolean sharing flag, False by default.
    ''' </summary>
    Private isSharedField As Boolean
    
    ''' <summary>
    ''' Unchecked free-form type text.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' Parent product id string, not checked here.
    ''' </summary>
    Private parentProductIdField As String
    
    '''<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsShared() As Boolean
        Get
            Return Me.isSharedField
        End Get
        Set
            Me.isSharedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ParentProductId() As String
        Get
            Return Me.parentProductIdField
        End Get
        Set
            Me.parentProductIdField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceInputBase
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Deletion flag for choice inputs in this namespace. The XmlInclude attributes above let
    ''' XmlSerializer read and write ProductModifier and ProductChoice instances through this base
    ''' type.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Order key, 0 by default.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductModifier
    Inherits ProductChoiceInputBase
    
    ''' <summary>
    ''' Required is False by default and only stored here.
    ''' </summary>
    Private requiredField As Boolean
    
    ''' <summary>
    ''' Modifier options array held by reference and not copied.
    ''' </summary>
    Private modifierOptionsField() As ProductModifierOption
    
    '''<remarks/>
    Public Property Required() As Boolean
        Get
            Return Me.requiredField
        End Get
        Set
            Me.requiredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ModifierOptions() As ProductModifierOption()
        Get
            Return Me.modifierOptionsField
        End Get
        Set
            Me.modifierOptionsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class ProductChoiceCombination
    Inherits ManagedDataBusinessEntityBaseOfProductChoiceCombination
    
    ''' <summary>
    ''' Same members as ProductChoiceCombination1 but a separate type in another XML namespace.
    ''' Moving data between the two means copying it property by property.
    ''' </summary>
    Private choiceOptionIdsField() As String
    
    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private selectedField As Boolean
    
    '''<remarks/>
    Public Property ChoiceOptionIds() As String()
        Get
            ' Returns Nothing if no ids were ever assigned.
            Return Me.choiceOptionIdsField
        End Get
        Set
            Me.choiceOptionIdsField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Selected() As Boolean
        Get
            Return Me.selectedField
        End Get
        Set
            Me.selectedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceCombination)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfProductChoiceCombination
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Deletion flag for combinations in this namespace, False at start.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Order key starting at 0.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", TypeName:="CustomProperty")>  _
Partial Public Class CustomProperty1
    
    ''' <summary>
    ''' Same three string members as CustomProperty. The TypeName gives it the XML name
    ''' CustomProperty, while the 1 suffix keeps the .NET type name distinct.
    ''' </summary>
    Private developerIdField As String
    
    ''' <summary>
    ''' Duplicate keys are not rejected.
    ''' </summary>
    Private keyField As String
    
    ''' <summary>
    ''' Value is held as text only.
    ''' </summary>
    Private valueField As String
    
    '''<remarks/>
    Public Property DeveloperId() As String
        Get
            Return Me.developerIdField
        End Get
        Set
            Me.developerIdField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Key() As String
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Product)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public MustInherit Class ManagedDataBusinessEntityBaseOfInternalProduct
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Deletion flag for the product entity in this namespace. This base supplies MarkedAsDeleted,
    ''' Saved and SortOrder to the types listed in its XmlInclude.
    ''' </summary>
    Private markedAsDeletedField As Boolean
    
    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private savedField As Boolean
    
    ''' <summary>
    ''' Order key, 0 by default.
    ''' </summary>
    Private sortOrderField As Integer
    
    '''<remarks/>
    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set
            Me.markedAsDeletedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set
            Me.savedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class CustomPropertyValue
    
    ''' <summary>
    ''' Id of the property whose value this is. Nothing here checks that such a property exists.
    ''' </summary>
    Private propertyBvinField As String
    
    ''' <summary>
    ''' The property value as a string, Nothing until set; the caller parses it for any other type.
    ''' </summary>
    Private propertyValueField As String
    
    '''<remarks/>
    Public Property PropertyBvin() As String
        Get
            Return Me.propertyBvinField
        End Get
        Set
            Me.propertyBvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PropertyValue() As String
        Get
            Return Me.propertyValueField
        End Get
        Set
            Me.propertyValueField = value
        End Set
    End Property
End Class
