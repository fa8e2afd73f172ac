' Defines the data classes that XmlSerializer maps to and from the XML messages of a web service:
' roles and permissions, component settings, workflow task contexts, and an order graph of orders,
' coupons, line items, payments, shipping methods and packages. Each property only stores and
' returns its private field, so nothing is validated, derived or kept in step with anything else,
' and every value is whatever the caller assigned or the incoming XML supplied. Class hierarchies
' are declared to the serializer through XmlInclude on each base, which lets a member typed as a
' base carry a subclass tagged with xsi:type. XmlType namespaces and TypeName overrides separate
' the XML type names from the VB class names, so two VB classes can share one XML name in
' different namespaces. MemberInfo and Type declare no members and are MustInherit, so they only
' shape the XML type tree; inside this namespace an unqualified Type means that class, not
' System.Type.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The same attributes recur on every class below: DebuggerStepThrough makes the debugger step over
''' these accessors, Serializable permits runtime serialization, and DesignerCategory "code" opens
''' the file in the code editor. Here XmlType renames BusinessEntityBase11 to BusinessEntityBase in
''' the Role namespace. XmlInclude(Role) is what lets the serializer accept a Role wherever this
''' abstract type is expected. Any new subclass also needs its own XmlInclude, or serializing it
''' through this base throws InvalidOperationException.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/Role"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Role)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public MustInherit Class BusinessEntityBase11
    
    ''' <summary>
    ''' Nothing until assigned; a Nothing value makes the serializer omit the Bvin element, and a
    ''' message that lacks it leaves this field Nothing after reading.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' A Date value type, so it holds Date.MinValue until set and is always written, even when
    ''' never assigned; a receiver cannot tell an unset value from a real one.
    ''' </summary>
    Private lastUpdatedField As Date
    
    '<remarks/>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            ' The setter takes any string, including Nothing or an empty string; nothing here
            ' checks its format or uniqueness.
            Me.bvinField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/Role"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Role
    Inherits BusinessEntityBase11
    
    ''' <summary>
    ''' Role adds a name, a permission list and a system flag to the inherited Bvin and LastUpdated;
    ''' the serializer writes the base-class members first, then these in declaration order, so
    ''' reordering fields changes the XML that is emitted.
    ''' </summary>
    Private roleNameField As String
    
    ''' <summary>
    ''' Held by reference: the setter keeps the caller's array and the getter hands that same array
    ''' back, so changing an element through either side changes this Role. Nothing omits the
    ''' Permissions element, while an empty array writes an empty wrapper element.
    ''' </summary>
    Private permissionsField() As RolePermission
    
    ''' <summary>
    ''' Defaults to False and is always serialized, so an unset flag and an explicit False look the
    ''' same on the wire.
    ''' </summary>
    Private systemRoleField As Boolean
    
    '<remarks/>
    Public Property RoleName() As String
        Get
            Return Me.roleNameField
        End Get
        Set
            Me.roleNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Permissions() As RolePermission()
        Get
            Return Me.permissionsField
        End Get
        Set
            ' The setter does not copy the array; later changes the caller makes to it are also
            ' seen by this Role.
            Me.permissionsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SystemRole() As Boolean
        Get
            Return Me.systemRoleField
        End Get
        Set
            Me.systemRoleField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/RolePermission"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class RolePermission
    Inherits BusinessEntityBase10
    
    ''' <summary>
    ''' RolePermission derives from BusinessEntityBase10, whose XML name is BusinessEntityBase in
    ''' the RolePermission namespace; both bases hold the same members yet are different XML types,
    ''' so neither can stand in for the other.
    ''' </summary>
    Private nameField As String
    
    ''' <summary>
    ''' Defaults to False and is always written, like SystemRole on Role.
    ''' </summary>
    Private systemPermissionField As Boolean
    
    '<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            ' Any string is accepted, and duplicate names within one Role.Permissions array pass
            ' through unchanged.
            Me.nameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SystemPermission() As Boolean
        Get
            Return Me.systemPermissionField
        End Get
        Set
            Me.systemPermissionField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/RolePermission"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RolePermission)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public MustInherit Class BusinessEntityBase10
    
    ''' <summary>
    ''' Same members as BusinessEntityBase11; an edit to one base does not reach the other, so each
    ''' must be changed on its own to match its schema.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' Holds Date.MinValue until set and is always written.
    ''' </summary>
    Private lastUpdatedField As Date
    
    '<remarks/>
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ComponentSetting
    
    ''' <summary>
    ''' Every member is a string, SettingValue included, so a numeric or boolean setting travels as
    ''' text and its reader must parse it. Nothing ties SettingName to ComponentId or prevents two
    ''' entries with the same pair; matching a setting to its component is the reader's job.
    ''' </summary>
    Private componentIdField As String
    
    Private settingNameField As String
    
    Private settingValueField As String
    
    ''' <summary>
    ''' DeveloperId, ComponentType and ComponentSubType are stored beside ComponentId and are never
    ''' checked against it.
    ''' </summary>
    Private developerIdField As String
    
    Private componentTypeField As String
    
    Private componentSubTypeField As String
    
    '<remarks/>
    Public Property ComponentId() As String
        Get
            Return Me.componentIdField
        End Get
        Set
            Me.componentIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SettingName() As String
        Get
            Return Me.settingNameField
        End Get
        Set
            Me.settingNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SettingValue() As String
        Get
            Return Me.settingValueField
        End Get
        Set
            ' Stored exactly as given; an empty string and Nothing stay distinct here, but Nothing
            ' drops the element from the XML, so on read it comes back as Nothing rather than
            ' empty.
            Me.settingValueField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property DeveloperId() As String
        Get
            Return Me.developerIdField
        End Get
        Set
            Me.developerIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ComponentType() As String
        Get
            Return Me.componentTypeField
        End Get
        Set
            Me.componentTypeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ComponentSubType() As String
        Get
            Return Me.componentSubTypeField
        End Get
        Set
            Me.componentSubTypeField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ComponentSettingsManager
    
    ''' <summary>
    ''' ComponentSettingsManager carries only this BlockId string; no settings collection is
    ''' exposed, so a serialized instance holds just that one value.
    ''' </summary>
    Private blockIdField As String
    
    '<remarks/>
    Public Property BlockId() As String
        Get
            Return Me.blockIdField
        End Get
        Set
            Me.blockIdField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Type)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public MustInherit Class MemberInfo
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public MustInherit Class Type
    Inherits MemberInfo
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WorkflowMessage
    
    ''' <summary>
    ''' CustomerVisible is only a stored flag; nothing here filters messages by it, so whatever
    ''' shows Errors or Outputs must check it. As a Boolean it defaults to False and is always
    ''' written.
    ''' </summary>
    Private customerVisibleField As Boolean
    
    ''' <summary>
    ''' Name and Description are free text; no uniqueness or format rule is enforced.
    ''' </summary>
    Private nameField As String
    
    Private descriptionField As String
    
    '<remarks/>
    Public Property CustomerVisible() As Boolean
        Get
            Return Me.customerVisibleField
        End Get
        Set
            Me.customerVisibleField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductTaskContext)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderTaskContext)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShippingTaskContext)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class TaskContext
    
    ''' <summary>
    ''' TaskContext is concrete, so it can be sent as itself or as one of the three subclasses named
    ''' in its XmlInclude list; the serializer tags a subclass with xsi:type and rebuilds that
    ''' subclass on read. A subclass missing from that list makes serialization throw
    ''' InvalidOperationException.
    ''' </summary>
    Private userIdField As String
    
    ''' <summary>
    ''' Errors and Outputs share the WorkflowMessage type and differ only by which property holds
    ''' them; an entry moved from one array to the other changes its meaning with no other change.
    ''' </summary>
    Private errorsField() As WorkflowMessage
    
    ''' <summary>
    ''' Inputs uses CustomProperty1 entries, the same element type as CustomProperties on
    ''' CustomizableBusinessEntityBase1.
    ''' </summary>
    Private inputsField() As CustomProperty1
    
    Private outputsField() As WorkflowMessage
    
    '<remarks/>
    Public Property UserId() As String
        Get
            Return Me.userIdField
        End Get
        Set
            Me.userIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Errors() As WorkflowMessage()
        Get
            Return Me.errorsField
        End Get
        Set
            ' Assigning Nothing omits Errors from the XML, and an empty array writes an empty
            ' element; after reading, a missing Errors element leaves Nothing, so test for Nothing
            ' before looping over it.
            Me.errorsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Inputs() As CustomProperty1()
        Get
            Return Me.inputsField
        End Get
        Set
            Me.inputsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Outputs() As WorkflowMessage()
        Get
            Return Me.outputsField
        End Get
        Set
            Me.outputsField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OrderTaskContext
    Inherits TaskContext
    
    ''' <summary>
    ''' OrderTaskContext adds an Order and an Offer to the inherited user, inputs, errors and
    ''' outputs; either may be Nothing, in which case its element is left out and reads back as
    ''' Nothing.
    ''' </summary>
    Private orderField As Order
    
    Private offerField As Offer
    
    '<remarks/>
    Public Property Order() As Order
        Get
            Return Me.orderField
        End Get
        Set
            Me.orderField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Offer() As Offer
        Get
            Return Me.offerField
        End Get
        Set
            Me.offerField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Order
    Inherits CustomizableBusinessEntityBase1
    
    ''' <summary>
    ''' Order holds a snapshot of stored values, and its setters recompute nothing. The totals
    ''' (SubTotal, OrderDiscounts, ShippingTotal, ShippingDiscounts, HandlingTotal, TaxTotal,
    ''' TaxTotal2, GrandTotal), TotalQuantity and TotalWeight keep whatever was last assigned or
    ''' deserialized. Replacing Items leaves every total unchanged until other code recalculates and
    ''' assigns them.
    ''' </summary>
    Private affiliateIDField As String
    
    ''' <summary>
    ''' AssociatedProducts is separate from the products referenced by each
    ''' LineItem.AssociatedProduct; nothing keeps the two in step.
    ''' </summary>
    Private associatedProductsField() As Product
    
    ''' <summary>
    ''' BillingAddress and ShippingAddress are independent references. Assigning the same Address to
    ''' both shares one object in memory, but the serializer writes it twice and reading yields two
    ''' separate objects.
    ''' </summary>
    Private billingAddressField As Address
    
    Private couponsField() As OrderCoupon
    
    ''' <summary>
    ''' A Decimal, so it is 0 until set and is always written; a score of 0 and a missing score look
    ''' the same.
    ''' </summary>
    Private fraudScoreField As Decimal
    
    ''' <summary>
    ''' Gift certificates are held as bare strings with no link to
    ''' OrderPayment.GiftCertificateNumber; duplicates are kept as given.
    ''' </summary>
    Private giftCertificatesField() As String
    
    Private grandTotalField As Decimal
    
    Private handlingTotalField As Decimal
    
    ''' <summary>
    ''' Stored apart from Items, so it can disagree with the actual line items until some other code
    ''' sets it.
    ''' </summary>
    Private hasShippingItemsField As Boolean
    
    Private instructionsField As String
    
    ''' <summary>
    ''' Held by reference like the other arrays; the getter returns the same array the setter
    ''' stored, and Nothing omits the element.
    ''' </summary>
    Private itemsField() As LineItem
    
    Private isPlacedField As Boolean
    
    ''' <summary>
    ''' The serializer keeps no object identity: if LastLineItemAdded is the same LineItem as an
    ''' entry in Items, it is written twice and read back as two distinct objects, so a later change
    ''' to one does not affect the other.
    ''' </summary>
    Private lastLineItemAddedField As LineItem
    
    ''' <summary>
    ''' Unlike LastLineItemAdded, this is only a string, with no check that it matches any line
    ''' item's ProductId.
    ''' </summary>
    Private lastProductUpdatedOrAddedField As String
    
    Private notesField() As OrderNote
    
    ''' <summary>
    ''' A stored figure, not summed from LineItem.Discounts.
    ''' </summary>
    Private orderDiscountsField As Decimal
    
    Private orderNumberField As String
    
    Private paymentsField() As OrderPayment
    
    ''' <summary>
    ''' PaymentStatus is not derived from the Payments array or its amounts; it changes only when
    ''' assigned.
    ''' </summary>
    Private paymentStatusField As OrderPaymentStatus
    
    Private shippingAddressField As Address
    
    Private shippingDiscountsField As Decimal
    
    ''' <summary>
    ''' ShippingMethodId, ShippingMethodDisplayName, ShippingProviderId, ShippingProviderServiceCode
    ''' and ShippingMethodUniqueKey are separate strings; changing the method id leaves the display
    ''' name and provider fields as they were.
    ''' </summary>
    Private shippingMethodIdField As String
    
    Private shippingMethodDisplayNameField As String
    
    Private shippingProviderIdField As String
    
    Private shippingProviderServiceCodeField As String
    
    ''' <summary>
    ''' Order-level ShippingStatus is independent of each LineItem.ShippingStatus; nothing rolls the
    ''' line values up into this one.
    ''' </summary>
    Private shippingStatusField As OrderShippingStatus
    
    Private shippingTotalField As Decimal
    
    Private shippingMethodUniqueKeyField As String
    
    ''' <summary>
    ''' StatusCode and StatusName are kept side by side and never checked against each other.
    ''' </summary>
    Private statusCodeField As String
    
    Private statusNameField As String
    
    Private subTotalField As Decimal
    
    Private taxTotalField As Decimal
    
    Private taxTotal2Field As Decimal
    
    Private thirdPartyOrderIdField As String
    
    ''' <summary>
    ''' Holds Date.MinValue until assigned, and that value is still serialized.
    ''' </summary>
    Private timeOfOrderField As Date
    
    ''' <summary>
    ''' A Decimal, so fractional quantities are allowed; it is not recomputed from the line Quantity
    ''' values.
    ''' </summary>
    Private totalQuantityField As Decimal
    
    Private totalWeightField As Decimal
    
    Private userEmailField As String
    
    ''' <summary>
    ''' UserID, UserEmail and the User object are set independently; assigning User does not update
    ''' UserID or UserEmail.
    ''' </summary>
    Private userIDField As String
    
    Private userField As UserAccount
    
    '<remarks/>
    Public Property AffiliateID() As String
        Get
            Return Me.affiliateIDField
        End Get
        Set
            Me.affiliateIDField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AssociatedProducts() As Product()
        Get
            Return Me.associatedProductsField
        End Get
        Set
            Me.associatedProductsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property BillingAddress() As Address
        Get
            Return Me.billingAddressField
        End Get
        Set
            Me.billingAddressField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Coupons() As OrderCoupon()
        Get
            Return Me.couponsField
        End Get
        Set
            Me.couponsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property FraudScore() As Decimal
        Get
            Return Me.fraudScoreField
        End Get
        Set
            Me.fraudScoreField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property GiftCertificates() As String()
        Get
            Return Me.giftCertificatesField
        End Get
        Set
            Me.giftCertificatesField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property GrandTotal() As Decimal
        Get
            Return Me.grandTotalField
        End Get
        Set
            Me.grandTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property HandlingTotal() As Decimal
        Get
            Return Me.handlingTotalField
        End Get
        Set
            Me.handlingTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property HasShippingItems() As Boolean
        Get
            Return Me.hasShippingItemsField
        End Get
        Set
            Me.hasShippingItemsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Instructions() As String
        Get
            Return Me.instructionsField
        End Get
        Set
            Me.instructionsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Items() As LineItem()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property IsPlaced() As Boolean
        Get
            Return Me.isPlacedField
        End Get
        Set
            Me.isPlacedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LastLineItemAdded() As LineItem
        Get
            Return Me.lastLineItemAddedField
        End Get
        Set
            Me.lastLineItemAddedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LastProductUpdatedOrAdded() As String
        Get
            Return Me.lastProductUpdatedOrAddedField
        End Get
        Set
            Me.lastProductUpdatedOrAddedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Notes() As OrderNote()
        Get
            Return Me.notesField
        End Get
        Set
            Me.notesField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property OrderDiscounts() As Decimal
        Get
            Return Me.orderDiscountsField
        End Get
        Set
            Me.orderDiscountsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property OrderNumber() As String
        Get
            Return Me.orderNumberField
        End Get
        Set
            Me.orderNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Payments() As OrderPayment()
        Get
            Return Me.paymentsField
        End Get
        Set
            Me.paymentsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property PaymentStatus() As OrderPaymentStatus
        Get
            Return Me.paymentStatusField
        End Get
        Set
            Me.paymentStatusField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingAddress() As Address
        Get
            Return Me.shippingAddressField
        End Get
        Set
            Me.shippingAddressField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingDiscounts() As Decimal
        Get
            Return Me.shippingDiscountsField
        End Get
        Set
            Me.shippingDiscountsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingMethodId() As String
        Get
            Return Me.shippingMethodIdField
        End Get
        Set
            Me.shippingMethodIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingMethodDisplayName() As String
        Get
            Return Me.shippingMethodDisplayNameField
        End Get
        Set
            Me.shippingMethodDisplayNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingProviderId() As String
        Get
            Return Me.shippingProviderIdField
        End Get
        Set
            Me.shippingProviderIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingProviderServiceCode() As String
        Get
            Return Me.shippingProviderServiceCodeField
        End Get
        Set
            Me.shippingProviderServiceCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingStatus() As OrderShippingStatus
        Get
            Return Me.shippingStatusField
        End Get
        Set
            Me.shippingStatusField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingTotal() As Decimal
        Get
            Return Me.shippingTotalField
        End Get
        Set
            Me.shippingTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingMethodUniqueKey() As String
        Get
            Return Me.shippingMethodUniqueKeyField
        End Get
        Set
            Me.shippingMethodUniqueKeyField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property StatusCode() As String
        Get
            Return Me.statusCodeField
        End Get
        Set
            Me.statusCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property StatusName() As String
        Get
            Return Me.statusNameField
        End Get
        Set
            Me.statusNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SubTotal() As Decimal
        Get
            Return Me.subTotalField
        End Get
        Set
            Me.subTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TaxTotal() As Decimal
        Get
            Return Me.taxTotalField
        End Get
        Set
            Me.taxTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TaxTotal2() As Decimal
        Get
            Return Me.taxTotal2Field
        End Get
        Set
            Me.taxTotal2Field = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ThirdPartyOrderId() As String
        Get
            Return Me.thirdPartyOrderIdField
        End Get
        Set
            Me.thirdPartyOrderIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TimeOfOrder() As Date
        Get
            Return Me.timeOfOrderField
        End Get
        Set
            Me.timeOfOrderField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TotalQuantity() As Decimal
        Get
            Return Me.totalQuantityField
        End Get
        Set
            Me.totalQuantityField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TotalWeight() As Decimal
        Get
            Return Me.totalWeightField
        End Get
        Set
            Me.totalWeightField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property UserEmail() As String
        Get
            Return Me.userEmailField
        End Get
        Set
            Me.userEmailField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set
            Me.userIDField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property User() As UserAccount
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OrderCoupon
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Links a coupon to an order only by value; nothing checks it against the order whose Coupons
    ''' array holds this entry, and the same CouponCode may appear more than once in that array.
    ''' </summary>
    Private orderBvinField As String
    
    Private couponCodeField As String
    
    '<remarks/>
    Public Property OrderBvin() As String
        Get
            Return Me.orderBvinField
        End Get
        Set
            Me.orderBvinField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CouponCode() As String
        Get
            Return Me.couponCodeField
        End Get
        Set
            Me.couponCodeField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class LineItem
    Inherits CustomizableBusinessEntityBase1
    
    ''' <summary>
    ''' LineItem stores prices, discounts and totals side by side, and no property derives one from
    ''' another. For example, changing Quantity from 2 to 3 on a line whose LineTotal is 20 leaves
    ''' LineTotal at 20 until other code assigns a new value.
    ''' </summary>
    Private associatedProductField As Product
    
    ''' <summary>
    ''' AdjustedPrice and BasePrice are independent; nothing requires AdjustedPrice to equal
    ''' BasePrice minus any discount.
    ''' </summary>
    Private adjustedPriceField As Decimal
    
    Private basePriceField As Decimal
    
    Private discountsField As Decimal
    
    Private additionalDiscountField As Decimal
    
    ''' <summary>
    ''' LineTotalWithoutDiscounts and LineTotal are both stored, so LineTotal need not equal
    ''' LineTotalWithoutDiscounts minus Discounts and AdditionalDiscount unless the writer made it
    ''' so.
    ''' </summary>
    Private lineTotalWithoutDiscountsField As Decimal
    
    Private lineTotalField As Decimal
    
    ''' <summary>
    ''' Matches its order only by value; nothing checks that it names the order whose Items array
    ''' contains this line.
    ''' </summary>
    Private orderBvinField As String
    
    Private productIdField As String
    
    Private productNameField As String
    
    Private productSkuField As String
    
    Private productShortDescriptionField As String
    
    ''' <summary>
    ''' Quantity, QuantityReturned and QuantityShipped are independent Decimals; nothing bounds the
    ''' shipped or returned amounts by Quantity, and fractional values such as 1.5 pass through
    ''' unchanged.
    ''' </summary>
    Private quantityField As Decimal
    
    Private quantityReturnedField As Decimal
    
    Private quantityShippedField As Decimal
    
    ''' <summary>
    ''' ShippingPortion and TaxPortion are stored per line; nothing makes their sums over Items
    ''' equal Order.ShippingTotal or Order.TaxTotal.
    ''' </summary>
    Private shippingPortionField As Decimal
    
    ''' <summary>
    ''' Independent of Order.ShippingStatus and of QuantityShipped; a line may report any status
    ''' regardless of how many units are marked shipped.
    ''' </summary>
    Private shippingStatusField As OrderShippingStatus
    
    Private taxPortionField As Decimal
    
    ''' <summary>
    ''' Inputs and Modifiers are held by reference with the usual Nothing-versus-empty rules:
    ''' Nothing omits the element, and an empty array writes an empty one.
    ''' </summary>
    Private inputsField() As LineItemInput
    
    Private modifiersField() As LineItemModifier
    
    ''' <summary>
    ''' StatusCode and StatusName are separate from the order's own status fields and from each
    ''' other.
    ''' </summary>
    Private statusCodeField As String
    
    Private statusNameField As String
    
    '<remarks/>
    Public Property AssociatedProduct() As Product
        Get
            Return Me.associatedProductField
        End Get
        Set
            ' Storing a Product here does not fill ProductId, ProductName, ProductSku or
            ' ProductShortDescription; those copies are kept only by whatever assigns them.
            Me.associatedProductField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AdjustedPrice() As Decimal
        Get
            Return Me.adjustedPriceField
        End Get
        Set
            Me.adjustedPriceField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property BasePrice() As Decimal
        Get
            Return Me.basePriceField
        End Get
        Set
            Me.basePriceField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Discounts() As Decimal
        Get
            Return Me.discountsField
        End Get
        Set
            Me.discountsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AdditionalDiscount() As Decimal
        Get
            Return Me.additionalDiscountField
        End Get
        Set
            Me.additionalDiscountField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LineTotalWithoutDiscounts() As Decimal
        Get
            Return Me.lineTotalWithoutDiscountsField
        End Get
        Set
            Me.lineTotalWithoutDiscountsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property LineTotal() As Decimal
        Get
            Return Me.lineTotalField
        End Get
        Set
            Me.lineTotalField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property OrderBvin() As String
        Get
            Return Me.orderBvinField
        End Get
        Set
            Me.orderBvinField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set
            Me.productIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ProductName() As String
        Get
            Return Me.productNameField
        End Get
        Set
            Me.productNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ProductSku() As String
        Get
            Return Me.productSkuField
        End Get
        Set
            Me.productSkuField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ProductShortDescription() As String
        Get
            Return Me.productShortDescriptionField
        End Get
        Set
            Me.productShortDescriptionField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Quantity() As Decimal
        Get
            Return Me.quantityField
        End Get
        Set
            Me.quantityField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property QuantityReturned() As Decimal
        Get
            Return Me.quantityReturnedField
        End Get
        Set
            Me.quantityReturnedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property QuantityShipped() As Decimal
        Get
            Return Me.quantityShippedField
        End Get
        Set
            Me.quantityShippedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingPortion() As Decimal
        Get
            Return Me.shippingPortionField
        End Get
        Set
            Me.shippingPortionField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingStatus() As OrderShippingStatus
        Get
            Return Me.shippingStatusField
        End Get
        Set
            Me.shippingStatusField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TaxPortion() As Decimal
        Get
            Return Me.taxPortionField
        End Get
        Set
            Me.taxPortionField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Inputs() As LineItemInput()
        Get
            Return Me.inputsField
        End Get
        Set
            Me.inputsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Modifiers() As LineItemModifier()
        Get
            Return Me.modifiersField
        End Get
        Set
            Me.modifiersField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property StatusCode() As String
        Get
            Return Me.statusCodeField
        End Get
        Set
            Me.statusCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property StatusName() As String
        Get
            Return Me.statusNameField
        End Get
        Set
            Me.statusNameField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CustomizableBusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShippingMethod)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderPayment)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Package)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Order)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public MustInherit Class CustomizableBusinessEntityBase1
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Abstract base serialized as CustomizableBusinessEntityBase. Its XmlInclude list names the
    ''' five subclasses in this file (LineItem, ShippingMethod, OrderPayment, Package, Order), so a
    ''' member typed as this base can carry any of them. Its one CustomProperties array is written
    ''' before each subclass's own members.
    ''' </summary>
    Private customPropertiesField() As CustomProperty1
    
    '<remarks/>
    Public Property CustomProperties() As CustomProperty1()
        Get
            Return Me.customPropertiesField
        End Get
        Set
            ' The setter keeps the caller's array itself; adding or replacing entries later goes
            ' through this same array, and duplicate entries are kept as given.
            Me.customPropertiesField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ShippingMethod
    Inherits CustomizableBusinessEntityBase1
    
    ''' <summary>
    ''' Adjustment is a bare number whose meaning depends on AdjustmentType; nothing here applies it
    ''' to a rate, so code using it must read both together.
    ''' </summary>
    Private adjustmentField As Decimal
    
    Private adjustmentTypeField As ShippingMethodAdjustmentType
    
    Private nameField As String
    
    ''' <summary>
    ''' Matches Order.ShippingProviderId and Package.ShippingProviderId only by value; nothing links
    ''' them.
    ''' </summary>
    Private shippingProviderIdField As String
    
    '<remarks/>
    Public Property Adjustment() As Decimal
        Get
            Return Me.adjustmentField
        End Get
        Set
            Me.adjustmentField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AdjustmentType() As ShippingMethodAdjustmentType
        Get
            Return Me.adjustmentTypeField
        End Get
        Set
            Me.adjustmentTypeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingProviderId() As String
        Get
            Return Me.shippingProviderIdField
        End Get
        Set
            Me.shippingProviderIdField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OrderPayment
    Inherits CustomizableBusinessEntityBase1
    
    ''' <summary>
    ''' Holds Date.MinValue until set and is still serialized, so a payment never given an audit
    ''' date carries that minimum value.
    ''' </summary>
    Private auditDateField As Date
    
    Private paymentMethodIdField As String
    
    Private paymentMethodNameField As String
    
    ''' <summary>
    ''' AmountAuthorized, AmountCharged, AmountRefunded and TotalCredit are separate stored
    ''' Decimals; none is computed from the others, and nothing stops AmountRefunded from exceeding
    ''' AmountCharged.
    ''' </summary>
    Private amountAuthorizedField As Decimal
    
    Private amountChargedField As Decimal
    
    Private amountRefundedField As Decimal
    
    Private checkNumberField As String
    
    ''' <summary>
    ''' Encrypted is only a flag. No code here encrypts or decrypts CreditCardNumber or
    ''' CreditCardSecurityCode, so it reflects only what the caller states about those strings.
    ''' </summary>
    Private encryptedField As Boolean
    
    Private giftCertificateNumberField As String
    
    Private creditCardTypeField As String
    
    Private creditCardNumberField As String
    
    ''' <summary>
    ''' CreditCardExpMonth and CreditCardExpYear are plain Integers with no range checks; both are 0
    ''' until set, and a value such as 13 for the month is stored and sent as is.
    ''' </summary>
    Private creditCardExpMonthField As Integer
    
    Private creditCardExpYearField As Integer
    
    Private creditCardHolderField As String
    
    Private creditCardSecurityCodeField As String
    
    Private transactionReferenceNumberField As String
    
    Private transactionResponseCodeField As String
    
    Private noteField As String
    
    ''' <summary>
    ''' Spelled OrderID here but OrderId on Package; XML element names follow the property names and
    ''' are case-sensitive, so the two produce different element names.
    ''' </summary>
    Private orderIDField As String
    
    Private purchaseOrderNumberField As String
    
    ''' <summary>
    ''' Stored, not derived from the other amount fields.
    ''' </summary>
    Private totalCreditField As Decimal
    
    ''' <summary>
    ''' ThirdPartyOrderId here is independent of Order.ThirdPartyOrderId; nothing copies one into
    ''' the other.
    ''' </summary>
    Private thirdPartyOrderIdField As String
    
    Private thirdPartyTransIdField As String
    
    ''' <summary>
    ''' FriendlyStatus is free text kept apart from Order.PaymentStatus.
    ''' </summary>
    Private friendlyStatusField As String
    
    '<remarks/>
    Public Property AuditDate() As Date
        Get
            Return Me.auditDateField
        End Get
        Set
            Me.auditDateField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property PaymentMethodId() As String
        Get
            Return Me.paymentMethodIdField
        End Get
        Set
            Me.paymentMethodIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property PaymentMethodName() As String
        Get
            Return Me.paymentMethodNameField
        End Get
        Set
            Me.paymentMethodNameField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AmountAuthorized() As Decimal
        Get
            Return Me.amountAuthorizedField
        End Get
        Set
            Me.amountAuthorizedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AmountCharged() As Decimal
        Get
            Return Me.amountChargedField
        End Get
        Set
            Me.amountChargedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property AmountRefunded() As Decimal
        Get
            Return Me.amountRefundedField
        End Get
        Set
            Me.amountRefundedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CheckNumber() As String
        Get
            Return Me.checkNumberField
        End Get
        Set
            Me.checkNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Encrypted() As Boolean
        Get
            Return Me.encryptedField
        End Get
        Set
            Me.encryptedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property GiftCertificateNumber() As String
        Get
            Return Me.giftCertificateNumberField
        End Get
        Set
            Me.giftCertificateNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardType() As String
        Get
            Return Me.creditCardTypeField
        End Get
        Set
            Me.creditCardTypeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardNumber() As String
        Get
            Return Me.creditCardNumberField
        End Get
        Set
            Me.creditCardNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardExpMonth() As Integer
        Get
            Return Me.creditCardExpMonthField
        End Get
        Set
            Me.creditCardExpMonthField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardExpYear() As Integer
        Get
            Return Me.creditCardExpYearField
        End Get
        Set
            Me.creditCardExpYearField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardHolder() As String
        Get
            Return Me.creditCardHolderField
        End Get
        Set
            Me.creditCardHolderField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property CreditCardSecurityCode() As String
        Get
            Return Me.creditCardSecurityCodeField
        End Get
        Set
            Me.creditCardSecurityCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TransactionReferenceNumber() As String
        Get
            Return Me.transactionReferenceNumberField
        End Get
        Set
            Me.transactionReferenceNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TransactionResponseCode() As String
        Get
            Return Me.transactionResponseCodeField
        End Get
        Set
            Me.transactionResponseCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Note() As String
        Get
            Return Me.noteField
        End Get
        Set
            Me.noteField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property OrderID() As String
        Get
            Return Me.orderIDField
        End Get
        Set
            Me.orderIDField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property PurchaseOrderNumber() As String
        Get
            Return Me.purchaseOrderNumberField
        End Get
        Set
            Me.purchaseOrderNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TotalCredit() As Decimal
        Get
            Return Me.totalCreditField
        End Get
        Set
            Me.totalCreditField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ThirdPartyOrderId() As String
        Get
            Return Me.thirdPartyOrderIdField
        End Get
        Set
            Me.thirdPartyOrderIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ThirdPartyTransId() As String
        Get
            Return Me.thirdPartyTransIdField
        End Get
        Set
            Me.thirdPartyTransIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property FriendlyStatus() As String
        Get
            Return Me.friendlyStatusField
        End Get
        Set
            Me.friendlyStatusField = value
        End Set
    End Property
End Class

'<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Package
    Inherits CustomizableBusinessEntityBase1
    
    ''' <summary>
    ''' Held by reference, and nothing checks that these PackageItem entries correspond to the
    ''' order's line items or their QuantityShipped values.
    ''' </summary>
    Private itemsField() As PackageItem
    
    Private descriptionField As String
    
    ''' <summary>
    ''' Links the package to an order only by value, with no check against any order.
    ''' </summary>
    Private orderIdField As String
    
    ''' <summary>
    ''' Width, Height and Length are bare numbers whose unit is SizeUnits, and Weight's unit is
    ''' WeightUnits. Nothing converts between units, so compare or add two packages' sizes or
    ''' weights only when their units match.
    ''' </summary>
    Private widthField As Decimal
    
    Private heightField As Decimal
    
    Private lengthField As Decimal
    
    Private sizeUnitsField As LengthType
    
    ''' <summary>
    ''' Not derived from Items or from Order.TotalWeight; it is whatever was assigned.
    ''' </summary>
    Private weightField As Decimal
    
    Private weightUnitsField As WeightType
    
    ''' <summary>
    ''' ShippingProviderId and ShippingProviderServiceCode are per package and can differ from the
    ''' values stored on the Order.
    ''' </summary>
    Private shippingProviderIdField As String
    
    Private shippingProviderServiceCodeField As String
    
    Private trackingNumberField As String
    
    ''' <summary>
    ''' HasShipped, ShipDate and TrackingNumber are set independently: a package can be marked
    ''' shipped with no tracking number, and ShipDate stays Date.MinValue, still serialized, if
    ''' never assigned.
    ''' </summary>
    Private hasShippedField As Boolean
    
    Private shipDateField As Date
    
    Private timeInTransitField As TimeSpan
    
    ''' <summary>
    ''' Stored, not computed from ShipDate plus TimeInTransit, so changing either of those leaves it
    ''' unchanged.
    ''' </summary>
    Private estimatedArrivalDateField As Date
    
    ''' <summary>
    ''' A per-package estimate kept apart from Order.ShippingTotal; nothing sums package costs into
    ''' the order.
    ''' </summary>
    Private estimatedShippingCostField As Decimal
    
    ''' <summary>
    ''' Matches Order.ShippingMethodId only by value, and may differ from it.
    ''' </summary>
    Private shippingMethodIdField As String
    
    '<remarks/>
    Public Property Items() As PackageItem()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property OrderId() As String
        Get
            Return Me.orderIdField
        End Get
        Set
            Me.orderIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Width() As Decimal
        Get
            Return Me.widthField
        End Get
        Set
            Me.widthField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Height() As Decimal
        Get
            Return Me.heightField
        End Get
        Set
            Me.heightField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Length() As Decimal
        Get
            Return Me.lengthField
        End Get
        Set
            Me.lengthField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property SizeUnits() As LengthType
        Get
            Return Me.sizeUnitsField
        End Get
        Set
            Me.sizeUnitsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property Weight() As Decimal
        Get
            Return Me.weightField
        End Get
        Set
            Me.weightField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property WeightUnits() As WeightType
        Get
            Return Me.weightUnitsField
        End Get
        Set
            Me.weightUnitsField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingProviderId() As String
        Get
            Return Me.shippingProviderIdField
        End Get
        Set
            Me.shippingProviderIdField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingProviderServiceCode() As String
        Get
            Return Me.shippingProviderServiceCodeField
        End Get
        Set
            Me.shippingProviderServiceCodeField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TrackingNumber() As String
        Get
            Return Me.trackingNumberField
        End Get
        Set
            Me.trackingNumberField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property HasShipped() As Boolean
        Get
            Return Me.hasShippedField
        End Get
        Set
            Me.hasShippedField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShipDate() As Date
        Get
            Return Me.shipDateField
        End Get
        Set
            Me.shipDateField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property TimeInTransit() As TimeSpan
        Get
            Return Me.timeInTransitField
        End Get
        Set
            Me.timeInTransitField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property EstimatedArrivalDate() As Date
        Get
            Return Me.estimatedArrivalDateField
        End Get
        Set
            Me.estimatedArrivalDateField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property EstimatedShippingCost() As Decimal
        Get
            Return Me.estimatedShippingCostField
        End Get
        Set
            Me.estimatedShippingCostField = value
        End Set
    End Property
    
    '<remarks/>
    Public Property ShippingMethodId() As String
        Get
            Return Me.shippingMethodIdField
        End Get
        Set
            Me.shippingMethodIdField = value
        End Set
    End Property
End Class
