' Defines plain data types that XmlSerializer maps to and from XML elements in the service's
' schema namespaces: package items, order notes, user accounts, offers, shipping rates and groups,
' taxes, images, list items and fraud-check data. Each class keeps its values in private fields
' behind public get/set properties that do no validation or derivation, so any rule linking two
' members is left to whoever fills the object. Several classes inherit shared base types, and the
' abstract bases carry XmlInclude so the serializer can handle a derived instance held through a
' base-typed reference. Property names, declared types and each class's XmlType namespace fix the
' XML shape, so renaming, retyping or moving a member changes what is sent and accepted.
Imports System.Web.Services
Imports System.Xml.Serialization


''' <summary>
''' Holds one product line inside a package. With no XmlElement attributes, each public property
''' name is used as the XML element name, so renaming a property changes the wire format.
''' Serializable also lets runtime formatters copy the private fields, whose names then matter for
''' that path too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class PackageItem

    Private productBvinField As String

    Private lineItemBvinField As String

    ''' <summary>
    ''' Decimal rather than Integer, so fractional quantities are representable; the setter checks
    ''' no range, so zero or negative values pass through unchanged, and an unset quantity
    ''' serializes as 0.
    ''' </summary>
    Private quantityField As Decimal

    Public Property ProductBvin() As String
        Get
            Return Me.productBvinField
        End Get
        Set(ByVal value As String)
            Me.productBvinField = value
        End Set
    End Property

    Public Property LineItemBvin() As String
        Get
            Return Me.lineItemBvinField
        End Get
        Set(ByVal value As String)
            Me.lineItemBvinField = value
        End Set
    End Property

    Public Property Quantity() As Decimal
        Get
            Return Me.quantityField
        End Get
        Set(ByVal value As Decimal)
            Me.quantityField = value
        End Set
    End Property

End Class


''' <summary>
''' Empty type that serializes as an element with no children. Because it lives in this namespace,
''' code in the same namespace that writes TimeSpan unqualified binds to this class rather than
''' System.TimeSpan, so the system type must be written with its full name there.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class TimeSpan
End Class


''' <summary>
''' Adds an order reference, a timestamp, note text and a note kind to the members it inherits from
''' BusinessEntityBase. Nothing here ties OrderID to an existing order; the value is only carried.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class OrderNote
    Inherits BusinessEntityBase

    Private orderIDField As String

    ''' <summary>
    ''' Date is a value type, so XmlSerializer always writes it; a note whose AuditDate was never
    ''' set is sent with Date.MinValue instead of being left out.
    ''' </summary>
    Private auditDateField As Date

    Private noteField As String

    ''' <summary>
    ''' Enum-typed, so the serializer writes the enum member name; a numeric value that matches no
    ''' declared member cannot be written and makes serialization fail.
    ''' </summary>
    Private noteTypeField As OrderNoteType

    Public Property OrderID() As String
        Get
            Return Me.orderIDField
        End Get
        Set(ByVal value As String)
            Me.orderIDField = value
        End Set
    End Property

    Public Property AuditDate() As Date
        Get
            Return Me.auditDateField
        End Get
        Set(ByVal value As Date)
            Me.auditDateField = value
        End Set
    End Property

    Public Property Note() As String
        Get
            Return Me.noteField
        End Get
        Set(ByVal value As String)
            Me.noteField = value
        End Set
    End Property

    Public Property NoteType() As OrderNoteType
        Get
            Return Me.noteTypeField
        End Get
        Set(ByVal value As OrderNoteType)
            Me.noteTypeField = value
        End Set
    End Property

End Class


''' <summary>
''' Account record under its own membership schema namespace, inheriting Bvin and LastUpdated from
''' BusinessEntityBase7 rather than from the BusinessEntityBase used by the order and offer types.
''' The properties do no hashing, locking or counting themselves; they only carry whatever values
''' the caller set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/UserAccount")> _
Public Class UserAccount
    Inherits BusinessEntityBase7

    Private userNameField As String

    ''' <summary>
    ''' Password, Salt, PasswordHint, PasswordAnswer and PasswordFormat are independent strings and
    ''' an enum; nothing here keeps the format value consistent with how Password was produced, so
    ''' callers that change one must set the others to match.
    ''' </summary>
    Private passwordField As String

    Private firstNameField As String

    Private lastNameField As String

    Private saltField As String

    ''' <summary>
    ''' Array of addresses, Nothing until assigned; XmlSerializer then omits it, and on reading a
    ''' missing element leaves it Nothing rather than an empty array, so callers should check for
    ''' Nothing before looping.
    ''' </summary>
    Private addressesField() As Address

    Private taxExemptField As Boolean

    Private emailField As String

    Private creationDateField As Date

    Private lastLoginDateField As Date

    Private passwordHintField As String

    Private commentField As String

    Private passwordAnswerField As String

    Private passwordFormatField As UserPasswordFormat

    ''' <summary>
    ''' Locked, LockedUntil and FailedLoginCount are stored side by side with no link: setting
    ''' Locked to False does not clear LockedUntil, and the count never changes unless a caller
    ''' assigns it.
    ''' </summary>
    Private lockedField As Boolean

    Private lockedUntilField As Date

    Private failedLoginCountField As Integer

    ''' <summary>
    ''' BillingAddress and ShippingAddress are separate references from the Addresses array;
    ''' changing one does not update the others, and the same Address object may sit in more than
    ''' one of them.
    ''' </summary>
    Private billingAddressField As Address

    Private shippingAddressField As Address

    Private pricingGroupIdField As String

    Private customQuestionAnswersField As String

    Public Property UserName() As String
        Get
            Return Me.userNameField
        End Get
        Set(ByVal value As String)
            Me.userNameField = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set(ByVal value As String)
            Me.passwordField = value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return Me.firstNameField
        End Get
        Set(ByVal value As String)
            Me.firstNameField = value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return Me.lastNameField
        End Get
        Set(ByVal value As String)
            Me.lastNameField = value
        End Set
    End Property

    Public Property Salt() As String
        Get
            Return Me.saltField
        End Get
        Set(ByVal value As String)
            Me.saltField = value
        End Set
    End Property

    Public Property Addresses() As Address()
        Get
            Return Me.addressesField
        End Get
        Set(ByVal value As Address())
            Me.addressesField = value
        End Set
    End Property

    Public Property TaxExempt() As Boolean
        Get
            Return Me.taxExemptField
        End Get
        Set(ByVal value As Boolean)
            Me.taxExemptField = value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return Me.emailField
        End Get
        Set(ByVal value As String)
            Me.emailField = value
        End Set
    End Property

    Public Property CreationDate() As Date
        Get
            Return Me.creationDateField
        End Get
        Set(ByVal value As Date)
            Me.creationDateField = value
        End Set
    End Property

    Public Property LastLoginDate() As Date
        Get
            Return Me.lastLoginDateField
        End Get
        Set(ByVal value As Date)
            Me.lastLoginDateField = value
        End Set
    End Property

    Public Property PasswordHint() As String
        Get
            Return Me.passwordHintField
        End Get
        Set(ByVal value As String)
            Me.passwordHintField = value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return Me.commentField
        End Get
        Set(ByVal value As String)
            Me.commentField = value
        End Set
    End Property

    Public Property PasswordAnswer() As String
        Get
            Return Me.passwordAnswerField
        End Get
        Set(ByVal value As String)
            Me.passwordAnswerField = value
        End Set
    End Property

    Public Property PasswordFormat() As UserPasswordFormat
        Get
            Return Me.passwordFormatField
        End Get
        Set(ByVal value As UserPasswordFormat)
            Me.passwordFormatField = value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return Me.lockedField
        End Get
        Set(ByVal value As Boolean)
            Me.lockedField = value
        End Set
    End Property

    Public Property LockedUntil() As Date
        Get
            Return Me.lockedUntilField
        End Get
        Set(ByVal value As Date)
            Me.lockedUntilField = value
        End Set
    End Property

    Public Property FailedLoginCount() As Integer
        Get
            Return Me.failedLoginCountField
        End Get
        Set(ByVal value As Integer)
            Me.failedLoginCountField = value
        End Set
    End Property

    Public Property BillingAddress() As Address
        Get
            Return Me.billingAddressField
        End Get
        Set(ByVal value As Address)
            Me.billingAddressField = value
        End Set
    End Property

    Public Property ShippingAddress() As Address
        Get
            Return Me.shippingAddressField
        End Get
        Set(ByVal value As Address)
            Me.shippingAddressField = value
        End Set
    End Property

    Public Property PricingGroupId() As String
        Get
            Return Me.pricingGroupIdField
        End Get
        Set(ByVal value As String)
            Me.pricingGroupIdField = value
        End Set
    End Property

    Public Property CustomQuestionAnswers() As String
        Get
            Return Me.customQuestionAnswersField
        End Get
        Set(ByVal value As String)
            Me.customQuestionAnswersField = value
        End Set
    End Property

End Class


''' <summary>
''' Abstract base that serializes under the type name BusinessEntityBase in the membership
''' namespace; the numeric suffix only gives it a CLR name distinct from the other bases of the same
''' XML name. XmlInclude for UserAccount lets the serializer write an xsi:type marker when a
''' UserAccount is held in a property declared as this base, and read it back as a UserAccount.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Membership/UserAccount", TypeName:="BusinessEntityBase"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UserAccount))> _
Public MustInherit Class BusinessEntityBase7

    ''' <summary>
    ''' Bvin and LastUpdated are inherited by every derived type, and XmlSerializer writes
    ''' base-class members before the derived type's own, so these lead each serialized account.
    ''' </summary>
    Private bvinField As String

    Private lastUpdatedField As Date

    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set(ByVal value As String)
            Me.bvinField = value
        End Set
    End Property

    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set(ByVal value As Date)
            Me.lastUpdatedField = value
        End Set
    End Property

End Class


''' <summary>
''' Promotion record inheriting the managed-data flags from ManagedDataBusinessEntityBaseOfOffer.
''' Its date window, enabled flag, coupon settings, usage limits and ordering are all stored values;
''' no property here decides whether the offer applies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class Offer
    Inherits ManagedDataBusinessEntityBaseOfOffer

    Private nameField As String

    ''' <summary>
    ''' StartDate and EndDate are not compared with each other; an EndDate earlier than StartDate is
    ''' stored as given.
    ''' </summary>
    Private startDateField As Date

    Private endDateField As Date

    Private enabledField As Boolean

    Private offerTypeField As String

    Private requiresCouponCodeField As Boolean

    Private generateUniquePromotionalCodesField As Boolean

    Private promotionalCodeField As String

    Private useTypeField As OfferUseTypes

    Private useTimesField As Integer

    Private cantBeCombinedField As Boolean

    ''' <summary>
    ''' IsExpired and IsPending are stored flags, not computed from StartDate and EndDate, so
    ''' changing the dates leaves them as they were until a caller resets them.
    ''' </summary>
    Private isExpiredField As Boolean

    Private isPendingField As Boolean

    ''' <summary>
    ''' Byte limits Priority to 0 through 255; converting an Integer such as 300 into it throws
    ''' OverflowException before the setter runs.
    ''' </summary>
    Private priorityField As Byte

    ''' <summary>
    ''' Order is a separate integer from the SortOrder inherited from the base class; the two are
    ''' never synchronized here.
    ''' </summary>
    Private orderField As Integer

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set(ByVal value As Date)
            Me.startDateField = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set(ByVal value As Date)
            Me.endDateField = value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return Me.enabledField
        End Get
        Set(ByVal value As Boolean)
            Me.enabledField = value
        End Set
    End Property

    Public Property OfferType() As String
        Get
            Return Me.offerTypeField
        End Get
        Set(ByVal value As String)
            Me.offerTypeField = value
        End Set
    End Property

    Public Property RequiresCouponCode() As Boolean
        Get
            Return Me.requiresCouponCodeField
        End Get
        Set(ByVal value As Boolean)
            Me.requiresCouponCodeField = value
        End Set
    End Property

    Public Property GenerateUniquePromotionalCodes() As Boolean
        Get
            Return Me.generateUniquePromotionalCodesField
        End Get
        Set(ByVal value As Boolean)
            Me.generateUniquePromotionalCodesField = value
        End Set
    End Property

    Public Property PromotionalCode() As String
        Get
            Return Me.promotionalCodeField
        End Get
        Set(ByVal value As String)
            Me.promotionalCodeField = value
        End Set
    End Property

    Public Property UseType() As OfferUseTypes
        Get
            Return Me.useTypeField
        End Get
        Set(ByVal value As OfferUseTypes)
            Me.useTypeField = value
        End Set
    End Property

    Public Property UseTimes() As Integer
        Get
            Return Me.useTimesField
        End Get
        Set(ByVal value As Integer)
            Me.useTimesField = value
        End Set
    End Property

    Public Property CantBeCombined() As Boolean
        Get
            Return Me.cantBeCombinedField
        End Get
        Set(ByVal value As Boolean)
            Me.cantBeCombinedField = value
        End Set
    End Property

    Public Property IsExpired() As Boolean
        Get
            Return Me.isExpiredField
        End Get
        Set(ByVal value As Boolean)
            Me.isExpiredField = value
        End Set
    End Property

    Public Property IsPending() As Boolean
        Get
            Return Me.isPendingField
        End Get
        Set(ByVal value As Boolean)
            Me.isPendingField = value
        End Set
    End Property

    Public Property Priority() As Byte
        Get
            Return Me.priorityField
        End Get
        Set(ByVal value As Byte)
            Me.priorityField = value
        End Set
    End Property

    Public Property Order() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

End Class


''' <summary>
''' Abstract middle layer between BusinessEntityBase and Offer carrying deletion, saved and sort
''' flags. XmlInclude for Offer lets a base-typed reference holding an Offer round-trip with its
''' real type; any other subclass would need its own XmlInclude entry before it could be serialized
''' through this base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Offer))> _
Public MustInherit Class ManagedDataBusinessEntityBaseOfOffer
    Inherits BusinessEntityBase

    ''' <summary>
    ''' MarkedAsDeleted and Saved are plain flags with no effect inside this class; acting on them
    ''' is left to the code that receives the object.
    ''' </summary>
    Private markedAsDeletedField As Boolean

    Private savedField As Boolean

    Private sortOrderField As Integer

    Public Property MarkedAsDeleted() As Boolean
        Get
            Return Me.markedAsDeletedField
        End Get
        Set(ByVal value As Boolean)
            Me.markedAsDeletedField = value
        End Set
    End Property

    Public Property Saved() As Boolean
        Get
            Return Me.savedField
        End Get
        Set(ByVal value As Boolean)
            Me.savedField = value
        End Set
    End Property

    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set(ByVal value As Integer)
            Me.sortOrderField = value
        End Set
    End Property

End Class


''' <summary>
''' Context passed to shipping work, extending TaskContext with the rate list, an offer and an
''' order. The properties named Offer and Order share their names with their types; inside this
''' class an unqualified Offer or Order in an expression means the property, while in a type
''' position it still names the class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ShippingTaskContext
    Inherits TaskContext

    Private ratesField() As ShippingRate

    Private offerField As Offer

    Private orderField As Order

    Public Property Rates() As ShippingRate()
        Get
            Return Me.ratesField
        End Get
        Set(ByVal value As ShippingRate())
            Me.ratesField = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until assigned; XmlSerializer omits a Nothing reference, so a context without an
    ''' offer is sent with no Offer element and read back with Offer still Nothing.
    ''' </summary>
    Public Property Offer() As Offer
        Get
            Return Me.offerField
        End Get
        Set(ByVal value As Offer)
            Me.offerField = value
        End Set
    End Property

    Public Property Order() As Order
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Order)
            Me.orderField = value
        End Set
    End Property

End Class

''' <summary>
''' One quoted shipping option with provider codes, price, display text, messages and suggested
''' packages. Every value is set by whoever builds the rate; no member is computed from another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ShippingRate

    Private displayNameField As String

    Private providerIdField As String

    Private providerServiceCodeField As String

    ''' <summary>
    ''' Decimal keeps currency amounts exact, so for example 4.10 plus 0.20 is exactly 4.30 when
    ''' callers add rates.
    ''' </summary>
    Private rateField As Decimal

    ''' <summary>
    ''' Stored text rather than a format of Rate and DisplayName, so after changing Rate a caller
    ''' must also rebuild this string or the two disagree.
    ''' </summary>
    Private rateAndNameForDisplayField As String

    Private responseMessageField As String

    Private shippingMethodIdField As String

    ''' <summary>
    ''' Array of packages, Nothing when unset; readers should expect Nothing as well as an empty
    ''' array.
    ''' </summary>
    Private suggestedPackagesField() As Package

    ''' <summary>
    ''' Plain string with no uniqueness check; any guarantee that two rates differ here depends on
    ''' the code that fills it.
    ''' </summary>
    Private uniqueKeyField As String

    Private potentialDiscountField As Decimal

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

    Public Property ProviderId() As String
        Get
            Return Me.providerIdField
        End Get
        Set(ByVal value As String)
            Me.providerIdField = value
        End Set
    End Property

    Public Property ProviderServiceCode() As String
        Get
            Return Me.providerServiceCodeField
        End Get
        Set(ByVal value As String)
            Me.providerServiceCodeField = value
        End Set
    End Property

    Public Property Rate() As Decimal
        Get
            Return Me.rateField
        End Get
        Set(ByVal value As Decimal)
            Me.rateField = value
        End Set
    End Property

    Public Property RateAndNameForDisplay() As String
        Get
            Return Me.rateAndNameForDisplayField
        End Get
        Set(ByVal value As String)
            Me.rateAndNameForDisplayField = value
        End Set
    End Property

    Public Property ResponseMessage() As String
        Get
            Return Me.responseMessageField
        End Get
        Set(ByVal value As String)
            Me.responseMessageField = value
        End Set
    End Property

    Public Property ShippingMethodId() As String
        Get
            Return Me.shippingMethodIdField
        End Get
        Set(ByVal value As String)
            Me.shippingMethodIdField = value
        End Set
    End Property

    Public Property SuggestedPackages() As Package()
        Get
            Return Me.suggestedPackagesField
        End Get
        Set(ByVal value As Package())
            Me.suggestedPackagesField = value
        End Set
    End Property

    Public Property UniqueKey() As String
        Get
            Return Me.uniqueKeyField
        End Get
        Set(ByVal value As String)
            Me.uniqueKeyField = value
        End Set
    End Property

    Public Property PotentialDiscount() As Decimal
        Get
            Return Me.potentialDiscountField
        End Get
        Set(ByVal value As Decimal)
            Me.potentialDiscountField = value
        End Set
    End Property

End Class


''' <summary>
''' Context for per-product work, extending TaskContext with a product and a decimal adjustment.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ProductTaskContext
    Inherits TaskContext

    Private productField As Product

    ''' <summary>
    ''' Defaults to 0 and is always serialized as a value type; the class does not say whether
    ''' callers add it or multiply by it.
    ''' </summary>
    Private adjustmentField As Decimal

    Public Property Product() As Product
        Get
            Return Me.productField
        End Get
        Set(ByVal value As Product)
            Me.productField = value
        End Set
    End Property

    Public Property Adjustment() As Decimal
        Get
            Return Me.adjustmentField
        End Get
        Set(ByVal value As Decimal)
            Me.adjustmentField = value
        End Set
    End Property

End Class


''' <summary>
''' Describes one image by pixel size, byte size, preformatted text, file path and URL. The
''' formatted strings are stored alongside the raw numbers rather than computed from them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ImageInfo

    Private widthField As Integer

    Private heightField As Integer

    ''' <summary>
    ''' Decimal rather than Long; the setter accepts fractional or negative numbers without
    ''' complaint.
    ''' </summary>
    Private sizeInBytesField As Decimal

    ''' <summary>
    ''' FormattedSize and FormattedDimensions are not refreshed when SizeInBytes, Width or Height
    ''' change; a caller that edits the numbers must rewrite these strings itself.
    ''' </summary>
    Private formattedSizeField As String

    Private formattedDimensionsField As String

    Private physicalPathField As String

    Private urlField As String

    Public Property Width() As Integer
        Get
            Return Me.widthField
        End Get
        Set(ByVal value As Integer)
            Me.widthField = value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return Me.heightField
        End Get
        Set(ByVal value As Integer)
            Me.heightField = value
        End Set
    End Property

    Public Property SizeInBytes() As Decimal
        Get
            Return Me.sizeInBytesField
        End Get
        Set(ByVal value As Decimal)
            Me.sizeInBytesField = value
        End Set
    End Property

    Public Property FormattedSize() As String
        Get
            Return Me.formattedSizeField
        End Get
        Set(ByVal value As String)
            Me.formattedSizeField = value
        End Set
    End Property

    Public Property FormattedDimensions() As String
        Get
            Return Me.formattedDimensionsField
        End Get
        Set(ByVal value As String)
            Me.formattedDimensionsField = value
        End Set
    End Property

    Public Property PhysicalPath() As String
        Get
            Return Me.physicalPathField
        End Get
        Set(ByVal value As String)
            Me.physicalPathField = value
        End Set
    End Property

    Public Property Url() As String
        Get
            Return Me.urlField
        End Get
        Set(ByVal value As String)
            Me.urlField = value
        End Set
    End Property

End Class


''' <summary>
''' A start and end date paired with a range kind. RangeType, StartDate and EndDate are stored
''' independently, so choosing a RangeType does not fill in the dates.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class DateRange

    Private rangeTypeField As DateRangeType

    Private startDateField As Date

    ''' <summary>
    ''' No ordering check: an EndDate before StartDate is kept as given, and both default to
    ''' Date.MinValue when never set.
    ''' </summary>
    Private endDateField As Date

    Public Property RangeType() As DateRangeType
        Get
            Return Me.rangeTypeField
        End Get
        Set(ByVal value As DateRangeType)
            Me.rangeTypeField = value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set(ByVal value As Date)
            Me.startDateField = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set(ByVal value As Date)
            Me.endDateField = value
        End Set
    End Property

End Class


''' <summary>
''' Carries the outcome of a card check as data only, a list of error texts and a card name, with no
''' checking logic of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class CreditCardValidator

    ''' <summary>
    ''' Nothing when no messages were assigned; XmlSerializer then omits the element, so an absent
    ''' list and an empty list may both reach readers and both should be handled.
    ''' </summary>
    Private errorMessagesField() As String

    Private cardNameField As String

    Public Property ErrorMessages() As String()
        Get
            Return Me.errorMessagesField
        End Get
        Set(ByVal value As String())
            Me.errorMessagesField = value
        End Set
    End Property

    Public Property CardName() As String
        Get
            Return Me.cardNameField
        End Get
        Set(ByVal value As String)
            Me.cardNameField = value
        End Set
    End Property

End Class


''' <summary>
''' Abstract base that serializes as BusinessEntityBase in the tax-class namespace, holding the same
''' Bvin and LastUpdated pair as BusinessEntityBase7 and BusinessEntityBase8 but as a separate CLR
''' type. XmlInclude for TaxClass lets a base-typed reference carry a TaxClass through
''' serialization.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Taxes/TaxClass", TypeName:="BusinessEntityBase"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxClass))> _
Public MustInherit Class BusinessEntityBase9

    Private bvinField As String

    Private lastUpdatedField As Date

    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set(ByVal value As String)
            Me.bvinField = value
        End Set
    End Property

    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set(ByVal value As Date)
            Me.lastUpdatedField = value
        End Set
    End Property

End Class

''' <summary>
''' Named tax category adding only DisplayName to the inherited identity and timestamp.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Taxes/TaxClass")> _
Public Class TaxClass
    Inherits BusinessEntityBase9

    Private displayNameField As String

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

End Class


''' <summary>
''' Lookup filter holding location identifiers, a postal code and a tax class. Members left as
''' Nothing are omitted by XmlSerializer; what an omitted member means for the search is up to the
''' receiver.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class TaxSearchCriteria

    ''' <summary>
    ''' This type names the region member RegionBvin while Tax uses RegionID, so copying values
    ''' between the two types needs an explicit mapping for this one field.
    ''' </summary>
    Private regionBvinField As String

    Private postalCodeField As String

    Private countryBvinField As String

    Private countyBvinField As String

    Private taxClassField As String

    Public Property RegionBvin() As String
        Get
            Return Me.regionBvinField
        End Get
        Set(ByVal value As String)
            Me.regionBvinField = value
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return Me.postalCodeField
        End Get
        Set(ByVal value As String)
            Me.postalCodeField = value
        End Set
    End Property

    Public Property CountryBvin() As String
        Get
            Return Me.countryBvinField
        End Get
        Set(ByVal value As String)
            Me.countryBvinField = value
        End Set
    End Property

    Public Property CountyBvin() As String
        Get
            Return Me.countyBvinField
        End Get
        Set(ByVal value As String)
            Me.countyBvinField = value
        End Set
    End Property

    ''' <summary>
    ''' A string, not the TaxClass type defined above; within this class an unqualified TaxClass in
    ''' an expression means this property.
    ''' </summary>
    Public Property TaxClass() As String
        Get
            Return Me.taxClassField
        End Get
        Set(ByVal value As String)
            Me.taxClassField = value
        End Set
    End Property

End Class

''' <summary>
''' Abstract base that serializes as BusinessEntityBase in the tax namespace, with its own copy of
''' Bvin and LastUpdated. XmlInclude for Tax lets a Tax held in a property of this base type keep
''' its real type when written and read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Taxes/Tax", TypeName:="BusinessEntityBase"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Tax))> _
Public MustInherit Class BusinessEntityBase8

    Private bvinField As String

    Private lastUpdatedField As Date

    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set(ByVal value As String)
            Me.bvinField = value
        End Set
    End Property

    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set(ByVal value As Date)
            Me.lastUpdatedField = value
        End Set
    End Property

End Class


''' <summary>
''' One tax rule: where it applies (country, county, region, postal code), which tax class it
''' covers, its rate and whether it also applies to shipping. All matching and calculation is left
''' to callers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Taxes/Tax")> _
Public Class Tax
    Inherits BusinessEntityBase8

    Private countryBvinField As String

    Private countyBvinField As String

    Private regionIDField As String

    Private postalCodeField As String

    Private taxClassField As String

    ''' <summary>
    ''' Decimal with no range check; the class does not fix whether 5 or 0.05 means five percent, so
    ''' callers must agree on the scale.
    ''' </summary>
    Private rateField As Decimal

    ''' <summary>
    ''' Defaults to False when unset and is always serialized, so a rule sent without an explicit
    ''' value arrives as not applying to shipping.
    ''' </summary>
    Private applyToShippingField As Boolean

    Public Property CountryBvin() As String
        Get
            Return Me.countryBvinField
        End Get
        Set(ByVal value As String)
            Me.countryBvinField = value
        End Set
    End Property

    Public Property CountyBvin() As String
        Get
            Return Me.countyBvinField
        End Get
        Set(ByVal value As String)
            Me.countyBvinField = value
        End Set
    End Property

    Public Property RegionID() As String
        Get
            Return Me.regionIDField
        End Get
        Set(ByVal value As String)
            Me.regionIDField = value
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return Me.postalCodeField
        End Get
        Set(ByVal value As String)
            Me.postalCodeField = value
        End Set
    End Property

    Public Property TaxClass() As String
        Get
            Return Me.taxClassField
        End Get
        Set(ByVal value As String)
            Me.taxClassField = value
        End Set
    End Property

    Public Property Rate() As Decimal
        Get
            Return Me.rateField
        End Get
        Set(ByVal value As Decimal)
            Me.rateField = value
        End Set
    End Property

    Public Property ApplyToShipping() As Boolean
        Get
            Return Me.applyToShippingField
        End Get
        Set(ByVal value As Boolean)
            Me.applyToShippingField = value
        End Set
    End Property

End Class


''' <summary>
''' Text, value, enabled and selected flags for one choice entry. Unlike the other types, its fields
''' have initializers that match DefaultValue attributes, which XmlSerializer uses to decide when to
''' leave a member out.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ListItem

    ''' <summary>
    ''' Starts as an empty string rather than Nothing; since XmlSerializer omits a Nothing reference
    ''' and omits Text when it equals the "" default, setting Text to Nothing sends nothing and
    ''' reads back as "".
    ''' </summary>
    Private textField As String = ""

    Private valueField As String = ""

    ''' <summary>
    ''' Starts as True to match the DefaultValue(True) on Enabled; keep initializer and attribute
    ''' equal, since if the initializer became False while the attribute stayed True, an item with
    ''' Enabled True would be left out of the XML and read back as False.
    ''' </summary>
    Private enabledField As Boolean = True

    Private selectedField As Boolean = False

    ''' <summary>
    ''' XmlSerializer skips a member whose value equals its DefaultValue, so a plain item with Text
    ''' "" produces no Text element at all.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property Text() As String
        Get
            Return Me.textField
        End Get
        Set(ByVal value As String)
            Me.textField = value
        End Set
    End Property

    ''' <summary>
    ''' Value here is a property name; VB names ignore case, so inside the setter below the
    ''' lowercase value refers to the setter parameter, not this property.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            ' Assigns the parameter, so Value = "x" stores "x"; reading Value inside this setter
            ' would call the getter instead.
            Me.valueField = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property Enabled() As Boolean
        Get
            Return Me.enabledField
        End Get
        Set(ByVal value As Boolean)
            Me.enabledField = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property Selected() As Boolean
        Get
            Return Me.selectedField
        End Get
        Set(ByVal value As Boolean)
            Me.selectedField = value
        End Set
    End Property
End Class

''' <summary>
''' Set of line items shipped together from a source to a destination, with shipping mode, an
''' identifier, box dimensions, weight and two handling flags. Dimensions and weight are stored
''' values, not summed from the items.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ShippingGroup

    ''' <summary>
    ''' Array of line items, Nothing until assigned; the setter keeps the caller's array reference,
    ''' so later edits to that array show through this property.
    ''' </summary>
    Private itemsField() As LineItem

    Private sourceAddressField As Address

    Private destinationAddressField As Address

    Private shippingModeField As ShippingMode

    Private shipIdField As String

    ''' <summary>
    ''' Length, Width, Height and Weight are Decimals with no unit stated and no range check; zero
    ''' is the value when none was set.
    ''' </summary>
    Private lengthField As Decimal

    Private widthField As Decimal

    Private heightField As Decimal

    Private weightField As Decimal

    ''' <summary>
    ''' The property name, spelled as it stands, is the XML element name, so changing the spelling
    ''' changes the element sent and the one the other side must read.
    ''' </summary>
    Private shipSeperatelyField As Boolean

    Private oversizeField As Boolean

    Public Property Items() As LineItem()
        Get
            Return Me.itemsField
        End Get
        Set(ByVal value As LineItem())
            Me.itemsField = value
        End Set
    End Property

    Public Property SourceAddress() As Address
        Get
            Return Me.sourceAddressField
        End Get
        Set(ByVal value As Address)
            Me.sourceAddressField = value
        End Set
    End Property

    Public Property DestinationAddress() As Address
        Get
            Return Me.destinationAddressField
        End Get
        Set(ByVal value As Address)
            Me.destinationAddressField = value
        End Set
    End Property

    Public Property ShippingMode() As ShippingMode
        Get
            Return Me.shippingModeField
        End Get
        Set(ByVal value As ShippingMode)
            Me.shippingModeField = value
        End Set
    End Property

    Public Property ShipId() As String
        Get
            Return Me.shipIdField
        End Get
        Set(ByVal value As String)
            Me.shipIdField = value
        End Set
    End Property

    Public Property Length() As Decimal
        Get
            Return Me.lengthField
        End Get
        Set(ByVal value As Decimal)
            Me.lengthField = value
        End Set
    End Property

    Public Property Width() As Decimal
        Get
            Return Me.widthField
        End Get
        Set(ByVal value As Decimal)
            Me.widthField = value
        End Set
    End Property

    Public Property Height() As Decimal
        Get
            Return Me.heightField
        End Get
        Set(ByVal value As Decimal)
            Me.heightField = value
        End Set
    End Property

    Public Property Weight() As Decimal
        Get
            Return Me.weightField
        End Get
        Set(ByVal value As Decimal)
            Me.weightField = value
        End Set
    End Property

    Public Property ShipSeperately() As Boolean
        Get
            Return Me.shipSeperatelyField
        End Get
        Set(ByVal value As Boolean)
            Me.shipSeperatelyField = value
        End Set
    End Property

    Public Property Oversize() As Boolean
        Get
            Return Me.oversizeField
        End Get
        Set(ByVal value As Boolean)
            Me.oversizeField = value
        End Set
    End Property


End Class


''' <summary>
''' Abstract type with no members, so it cannot be created directly and adds no elements of its own
''' when a derived instance is written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public MustInherit Class ShippingProvider

End Class

''' <summary>
''' Contact and payment identifiers gathered for a fraud check, each with a matching integer count.
''' The counts are plain stored values; nothing here computes them from the strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class FraudCheckData

    Private ipAddressField As String

    Private domainNameField As String

    Private emailAddressField As String

    Private phoneNumberField As String

    Private creditCardField As String

    ''' <summary>
    ''' CountIp, CountDomain, CountEmail, CountPhone and CountCreditCard default to 0 and are always
    ''' serialized, so an unfilled count is indistinguishable from a real count of zero.
    ''' </summary>
    Private countIpField As Integer

    Private countDomainField As Integer

    Private countEmailField As Integer

    Private countPhoneField As Integer

    Private countCreditCardField As Integer

    Public Property IpAddress() As String
        Get
            Return Me.ipAddressField
        End Get
        Set(ByVal value As String)
            Me.ipAddressField = value
        End Set
    End Property

    Public Property DomainName() As String
        Get
            Return Me.domainNameField
        End Get
        Set(ByVal value As String)
            Me.domainNameField = value
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return Me.emailAddressField
        End Get
        Set(ByVal value As String)
            Me.emailAddressField = value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return Me.phoneNumberField
        End Get
        Set(ByVal value As String)
            Me.phoneNumberField = value
        End Set
    End Property

    Public Property CreditCard() As String
        Get
            Return Me.creditCardField
        End Get
        Set(ByVal value As String)
            Me.creditCardField = value
        End Set
    End Property

    Public Property CountIp() As Integer
        Get
            Return Me.countIpField
        End Get
        Set(ByVal value As Integer)
            Me.countIpField = value
        End Set
    End Property

    Public Property CountDomain() As Integer
        Get
            Return Me.countDomainField
        End Get
        Set(ByVal value As Integer)
            Me.countDomainField = value
        End Set
    End Property

    Public Property CountEmail() As Integer
        Get
            Return Me.countEmailField
        End Get
        Set(ByVal value As Integer)
            Me.countEmailField = value
        End Set
    End Property

    Public Property CountPhone() As Integer
        Get
            Return Me.countPhoneField
        End Get
        Set(ByVal value As Integer)
            Me.countPhoneField = value
        End Set
    End Property

    Public Property CountCreditCard() As Integer
        Get
            Return Me.countCreditCardField
        End Get
        Set(ByVal value As Integer)
            Me.countCreditCardField = value
        End Set
    End Property

End Class


''' <summary>
''' Abstract type with no members; it cannot be instantiated and carries no data of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public MustInherit Class PaymentMethod

End Class

''' <summary>
''' Links one product to an up-sell product with an ordering number and optional replacement
''' description, on top of the members inherited from BusinessEntityBase.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ProductUpSell
    Inherits BusinessEntityBase

    Private upSellBvinField As String

    Private productBvinField As String

    ''' <summary>
    ''' Order is an integer position with no uniqueness check; two up-sells may share a value, and
    ''' their relative order is then left to whoever sorts them.
    ''' </summary>
    Private orderField As Integer

    ''' <summary>
    ''' Nothing when no override is set, and XmlSerializer then omits it; an empty string, by
    ''' contrast, is written as an empty element, so the two read back differently.
    ''' </summary>
    Private descriptionOverrideField As String

    Public Property UpSellBvin() As String
        Get
            Return Me.upSellBvinField
        End Get
        Set(ByVal value As String)
            Me.upSellBvinField = value
        End Set
    End Property

    Public Property ProductBvin() As String
        Get
            Return Me.productBvinField
        End Get
        Set(ByVal value As String)
            Me.productBvinField = value
        End Set
    End Property

    Public Property Order() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

    Public Property DescriptionOverride() As String
        Get
            Return Me.descriptionOverrideField
        End Get
        Set(ByVal value As String)
            Me.descriptionOverrideField = value
        End Set
    End Property

End Class


''' <summary>
''' One selectable value of a product property, tied to its property by PropertyBvin and ordered by
''' SortOrder.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ProductPropertyChoice
    Inherits BusinessEntityBase

    Private choiceNameField As String

    Private propertyBvinField As String

    ''' <summary>
    ''' Defaults to 0, so choices that never had SortOrder set all tie at 0 and keep whatever order
    ''' the caller's sort leaves them in.
    ''' </summary>
    Private sortOrderField As Integer

    Public Property ChoiceName() As String
        Get
            Return Me.choiceNameField
        End Get
        Set(ByVal value As String)
            Me.choiceNameField = value
        End Set
    End Property

    Public Property PropertyBvin() As String
        Get
            Return Me.propertyBvinField
        End Get
        Set(ByVal value As String)
            Me.propertyBvinField = value
        End Set
    End Property

    Public Property SortOrder() As Integer
        Get
            Return Me.sortOrderField
        End Get
        Set(ByVal value As Integer)
            Me.sortOrderField = value
        End Set
    End Property

End Class
