' Defines the data shapes a web service client exchanges as XML: catalog products with their
' images, reviews and files, search result groups, and a small stream description. Each class only
' holds data. Its public properties read and write a private backing field with no checks, so
' XmlSerializer can fill an object when reading and walk it when writing. Abstract base classes
' carry the shared Bvin and LastUpdated pair and list their subclasses through XmlInclude, so a
' subclass can appear where the base is declared. Product holds an InternalProduct through
' GlobalProduct and repeats most of its fields, some with different element types.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' The XmlInclude for FileStream registers that subclass with XmlSerializer whenever Stream is
''' processed. A member declared as Stream can then hold a FileStream, which is written with an
''' xsi:type marker and read back as a FileStream. Without the include, serializing a FileStream
''' through a Stream-typed member throws an InvalidOperationException. DebuggerStepThrough makes the
''' debugger step over these accessors instead of into them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FileStream)),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public MustInherit Class Stream
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Position is a Long, so it can hold offsets beyond the Integer range. For example,
    ''' 3,000,000,000 fits here but would overflow an Integer, whose maximum is 2,147,483,647.
    ''' Setting it moves nothing and reads nothing; the class has no I/O, and the value simply
    ''' travels with the object.
    ''' </summary>
    Private positionField As Long

    ''' <summary>
    ''' ReadTimeout and WriteTimeout are plain Integers with no unit or range enforced here. A value
    ''' that is never set stays 0, and because it is a value type it is still written out when the
    ''' object is serialized.
    ''' </summary>
    Private readTimeoutField As Integer

    Private writeTimeoutField As Integer

    ''' <summary>
    ''' Stream derives from MarshalByRefObject, so remoting passes an instance to another
    ''' application domain through a proxy rather than copying it. XmlSerializer ignores that and
    ''' sees only these three public read/write properties.
    ''' </summary>
    Public Property Position() As Long
        Get
            Return Me.positionField
        End Get
        Set(ByVal value As Long)
            Me.positionField = value
        End Set
    End Property

    Public Property ReadTimeout() As Integer
        Get
            Return Me.readTimeoutField
        End Get
        Set(ByVal value As Integer)
            Me.readTimeoutField = value
        End Set
    End Property

    Public Property WriteTimeout() As Integer
        Get
            Return Me.writeTimeoutField
        End Get
        Set(ByVal value As Integer)
            Me.writeTimeoutField = value
        End Set
    End Property
End Class

''' <summary>
''' FileStream adds no members. It exists as a separately named type so the XML can state which
''' concrete stream it carries. It inherits Position, ReadTimeout and WriteTimeout unchanged from
''' Stream.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class FileStream
    Inherits Stream

End Class

''' <summary>
''' FileInfo is a flat record of five independent values in the same schema namespace as Stream. It
''' has no base class and no computed members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class FileInfo

    Private shortDescriptionField As String

    Private fileNameField As String

    Private fileIdField As String

    ''' <summary>
    ''' ProductCount is an Integer, so it reads 0 both when it was set to zero and when the element
    ''' was missing from the incoming XML. The class cannot tell those two cases apart.
    ''' </summary>
    Private productCountField As Integer

    ''' <summary>
    ''' CombinedDisplay is stored, not built from ShortDescription or FileName. A caller that wants
    ''' the three to agree must set each one explicitly.
    ''' </summary>
    Private combinedDisplayField As String

    Public Property ShortDescription() As String
        Get
            Return Me.shortDescriptionField
        End Get
        Set(ByVal value As String)
            Me.shortDescriptionField = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me.fileNameField
        End Get
        Set(ByVal value As String)
            Me.fileNameField = value
        End Set
    End Property

    ''' <summary>
    ''' FileId is a String rather than a numeric or Guid type, so any text passes through unchanged
    ''' and the setter checks no format.
    ''' </summary>
    Public Property FileId() As String
        Get
            Return Me.fileIdField
        End Get
        Set(ByVal value As String)
            Me.fileIdField = value
        End Set
    End Property

    Public Property ProductCount() As Integer
        Get
            Return Me.productCountField
        End Get
        Set(ByVal value As Integer)
            Me.productCountField = value
        End Set
    End Property

    Public Property CombinedDisplay() As String
        Get
            Return Me.combinedDisplayField
        End Get
        Set(ByVal value As String)
            Me.combinedDisplayField = value
        End Set
    End Property
End Class

''' <summary>
''' BusinessEntityBase24 is named BusinessEntityBase in XML within the ProductFile schema namespace.
''' BusinessEntityBase3 and BusinessEntityBase4 use the same XML name in other namespaces; the
''' numeric suffix only keeps the three VB class names apart. XmlSerializer tells them apart by name
''' plus namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductFile)),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductFile")>  _
Public MustInherit Class BusinessEntityBase24

    ''' <summary>
    ''' Bvin is the entity's string key. No format is checked, so whatever string is assigned,
    ''' including Nothing, is stored and serialized as given.
    ''' </summary>
    Private bvinField As String

    ''' <summary>
    ''' LastUpdated is a Date value type. An object that never had it set still carries
    ''' Date.MinValue and serializes that value instead of leaving the element out.
    ''' </summary>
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
''' ProductFile adds its own file settings to the inherited Bvin and LastUpdated. It shares its
''' base's XML namespace, and the base's XmlInclude lets it appear wherever BusinessEntityBase24 is
''' declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductFile")>  _
Public Class ProductFile
    Inherits BusinessEntityBase24

    ''' <summary>
    ''' ProductId refers to a product by string key only. Nothing here checks that such a product
    ''' exists or loads it.
    ''' </summary>
    Private productIdField As String

    ''' <summary>
    ''' AvailableMinutes and MaxDownloads are Integers that default to 0 when unset or absent from
    ''' the XML. The code gives no special meaning to 0 or to negative values, so readers of these
    ''' fields must decide how to treat them.
    ''' </summary>
    Private availableMinutesField As Integer

    Private maxDownloadsField As Integer

    ''' <summary>
    ''' FileName, ShortDescription and ProductCount match the same-named members of FileInfo. The
    ''' two classes are unrelated types, however, so moving data between them means copying field by
    ''' field.
    ''' </summary>
    Private fileNameField As String

    Private shortDescriptionField As String

    Private productCountField As Integer

    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set(ByVal value As String)
            Me.productIdField = value
        End Set
    End Property

    Public Property AvailableMinutes() As Integer
        Get
            Return Me.availableMinutesField
        End Get
        Set(ByVal value As Integer)
            Me.availableMinutesField = value
        End Set
    End Property

    Public Property MaxDownloads() As Integer
        Get
            Return Me.maxDownloadsField
        End Get
        Set(ByVal value As Integer)
            Me.maxDownloadsField = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me.fileNameField
        End Get
        Set(ByVal value As String)
            Me.fileNameField = value
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return Me.shortDescriptionField
        End Get
        Set(ByVal value As String)
            Me.shortDescriptionField = value
        End Set
    End Property

    Public Property ProductCount() As Integer
        Get
            Return Me.productCountField
        End Get
        Set(ByVal value As Integer)
            Me.productCountField = value
        End Set
    End Property
End Class

''' <summary>
''' ChoiceOrInput pairs a type tag with a name. It holds no reference to the choice or input object
''' itself, so looking up the matching item is left to the caller.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class ChoiceOrInput

    ''' <summary>
    ''' Type starts at the enum's zero value. XmlSerializer writes enum values by member name, so
    ''' storing a number that matches no named member makes serialization fail.
    ''' </summary>
    Private typeField As ChoiceInputTypeEnum

    Private nameField As String

    Public Property Type() As ChoiceInputTypeEnum
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As ChoiceInputTypeEnum)
            Me.typeField = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property
End Class

''' <summary>
''' ProductSearchResultGroup labels one batch of products with a group name and an optional message.
''' It does not sort, filter or count the products it holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class ProductSearchResultGroup

    Private groupNameField As String

    ''' <summary>
    ''' The setter stores the caller's array reference itself, so later changes to that array show
    ''' through this object. A Nothing array is left out of the XML when the group is serialized.
    ''' </summary>
    Private productsField() As Product

    ''' <summary>
    ''' InfoMessage is independent of Products. A group can carry a message with no products, or
    ''' products with no message.
    ''' </summary>
    Private infoMessageField As String

    Public Property GroupName() As String
        Get
            Return Me.groupNameField
        End Get
        Set(ByVal value As String)
            Me.groupNameField = value
        End Set
    End Property

    Public Property Products() As Product()
        Get
            Return Me.productsField
        End Get
        Set(ByVal value As Product())
            Me.productsField = value
        End Set
    End Property

    Public Property InfoMessage() As String
        Get
            Return Me.infoMessageField
        End Get
        Set(ByVal value As String)
            Me.infoMessageField = value
        End Set
    End Property
End Class

''' <summary>
''' Product is the richer of the two product shapes. It embeds an InternalProduct through
''' GlobalProduct and adds SitePriceForDisplay, CurrentPriceOverrideText and CustomProperties on top
''' of fields that mirror InternalProduct. The two are separate objects, so nothing keeps their
''' matching fields in step; changing Sku here leaves GlobalProduct.Sku as it was.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class Product
    Inherits ManagedDataBusinessEntityBaseOfInternalProduct

    ''' <summary>
    ''' SitePriceForDisplay is a String kept apart from the Decimal SitePrice. Setting one does not
    ''' update the other, so the display text can disagree with the number.
    ''' </summary>
    Private sitePriceForDisplayField As String

    ''' <summary>
    ''' Reading GlobalProduct returns the same InternalProduct object that was stored, not a copy.
    ''' It stays Nothing unless it is assigned or present in the XML.
    ''' </summary>
    Private globalProductField As InternalProduct

    Private skuField As String

    Private productNameField As String

    ''' <summary>
    ''' ProductTypeId is a string key only. The product type it names is neither loaded nor
    ''' validated here.
    ''' </summary>
    Private productTypeIdField As String

    ''' <summary>
    ''' AdditionalImages uses the same ProductImage class as InternalProduct, so an image array can
    ''' be shared or copied between the two shapes without converting items.
    ''' </summary>
    Private additionalImagesField() As ProductImage

    ''' <summary>
    ''' ListPrice, SitePrice and SiteCost are Decimals, which keep base-10 digits exactly. For
    ''' example, 19.99 stays 19.99, and adding 0.10 three times gives exactly 0.30, which Double
    ''' does not guarantee. No currency or rounding rule is applied here.
    ''' </summary>
    Private listPriceField As Decimal

    ''' <summary>
    ''' Reviews holds ProductReview items, while InternalProduct.Reviews holds ProductReview1. These
    ''' are distinct classes even though ProductReview1 uses the XML name ProductReview, so the two
    ''' arrays are not interchangeable as declared.
    ''' </summary>
    Private reviewsField() As ProductReview

    Private sitePriceField As Decimal

    ''' <summary>
    ''' CurrentPriceOverrideText and SitePriceOverrideText are independent strings. Nothing in this
    ''' class chooses between them or between them and the numeric prices.
    ''' </summary>
    Private currentPriceOverrideTextField As String

    Private sitePriceOverrideTextField As String

    Private siteCostField As Decimal

    ''' <summary>
    ''' The three meta strings are stored exactly as given. No length limit or escaping is applied
    ''' before they are serialized; XmlSerializer only escapes XML-special characters on output.
    ''' </summary>
    Private metaKeywordsField As String

    Private metaDescriptionField As String

    Private metaTitleField As String

    ''' <summary>
    ''' TaxExempt and TaxClass are stored separately. Setting TaxExempt to True does not clear
    ''' TaxClass, so both can hold values at once.
    ''' </summary>
    Private taxExemptField As Boolean

    Private taxClassField As String

    ''' <summary>
    ''' NonShipping, ShipSeparately, ShippingMode and the weight and size Decimals are all
    ''' independent. A product marked NonShipping can still carry nonzero dimensions, and nothing
    ''' here reconciles them.
    ''' </summary>
    Private nonShippingField As Boolean

    Private shipSeparatelyField As Boolean

    Private shippingModeField As ShippingMode

    ''' <summary>
    ''' ShippingWeight and the three dimensions state no unit and accept fractional, zero or
    ''' negative Decimals without complaint. Each defaults to 0 when missing from the XML.
    ''' </summary>
    Private shippingWeightField As Decimal

    Private shippingLengthField As Decimal

    Private shippingWidthField As Decimal

    Private shippingHeightField As Decimal

    ''' <summary>
    ''' SpecialProductType uses SpecialProductTypes1 here but SpecialProductTypes in
    ''' InternalProduct. The same split applies to OutOfStockMode, with ProductInventoryMode1 here
    ''' and ProductInventoryMode there. These are distinct enum types, so copying between the
    ''' classes has to deal with the type difference.
    ''' </summary>
    Private specialProductTypeField As SpecialProductTypes1

    ''' <summary>
    ''' Status uses the same ProductStatus enum as InternalProduct, so it can be copied across
    ''' directly.
    ''' </summary>
    Private statusField As ProductStatus

    ''' <summary>
    ''' The small and medium image file names and their alternate texts are paired by naming only.
    ''' Setting an image file does not set or clear its alternate text.
    ''' </summary>
    Private imageFileSmallField As String

    Private imageFileSmallAlternateTextField As String

    Private imageFileMediumField As String

    Private imageFileMediumAlternateTextField As String

    ''' <summary>
    ''' CreationDate defaults to Date.MinValue when unset. IsNew is stored separately and is not
    ''' derived from this date.
    ''' </summary>
    Private creationDateField As Date

    ''' <summary>
    ''' MinimumQty is an Integer with no lower bound enforced here. It defaults to 0 when absent.
    ''' </summary>
    Private minimumQtyField As Integer

    ''' <summary>
    ''' ParentId refers to another product by string key. HasVariants, VariantDisplay and
    ''' ChoiceCombinations are stored independently and are not derived from it.
    ''' </summary>
    Private parentIdField As String

    Private variantDisplayField As VariantDisplayMode

    Private productURLField As String

    ''' <summary>
    ''' The choice and input items are typed as Object so that one array can hold several unrelated
    ''' classes. The attributes on ChoicesAndInputs limit which classes the serializer accepts.
    ''' </summary>
    Private choicesAndInputsField() As Object

    ''' <summary>
    ''' ShortDescription, LongDescription and PreTransformLongDescription are three independent
    ''' strings. No transform between them happens in this class.
    ''' </summary>
    Private shortDescriptionField As String

    Private longDescriptionField As String

    ''' <summary>
    ''' ManufacturerId and VendorId are string keys only; nothing here resolves them to records.
    ''' </summary>
    Private manufacturerIdField As String

    Private vendorIdField As String

    Private giftWrapAllowedField As Boolean

    ''' <summary>
    ''' ExtraShipFee is a Decimal stored alongside the shipping fields. Nothing here adds it to a
    ''' price or ties it to NonShipping.
    ''' </summary>
    Private extraShipFeeField As Decimal

    ''' <summary>
    ''' Keywords and MetaKeywords are separate fields, and setting one does not change the other.
    ''' </summary>
    Private keywordsField As String

    ''' <summary>
    ''' TemplateName and the two content column ids are stored as given strings. Whatever renders
    ''' the product has to interpret them.
    ''' </summary>
    Private templateNameField As String

    Private preContentColumnIdField As String

    Private postContentColumnIdField As String

    ''' <summary>
    ''' RewriteUrl and ProductURL are independent strings, and neither is built from the other or
    ''' from ProductName.
    ''' </summary>
    Private rewriteUrlField As String

    ''' <summary>
    ''' ChoiceCombinations holds ProductChoiceCombination items, while InternalProduct uses
    ''' ProductChoiceCombination1. They are distinct classes, so arrays must be rebuilt item by item
    ''' to move between the two shapes.
    ''' </summary>
    Private choiceCombinationsField() As ProductChoiceCombination

    ''' <summary>
    ''' Categories is an array of string keys. A Nothing array is omitted from the XML, and
    ''' duplicate keys are kept as they are.
    ''' </summary>
    Private categoriesField() As String

    Private isNewField As Boolean

    ''' <summary>
    ''' GiftCertificateCodePattern is carried as an opaque string. This class does not parse it or
    ''' generate codes from it.
    ''' </summary>
    Private giftCertificateCodePatternField As String

    Private preTransformLongDescriptionField As String

    ''' <summary>
    ''' HasVariants and TrackInventory are stored flags, not computed from ChoiceCombinations or any
    ''' stock count.
    ''' </summary>
    Private hasVariantsField As Boolean

    Private trackInventoryField As Boolean

    Private outOfStockModeField As ProductInventoryMode1

    ''' <summary>
    ''' CustomProperties exists only on Product. InternalProduct has no matching field, so these
    ''' values do not reach GlobalProduct.
    ''' </summary>
    Private customPropertiesField() As CustomProperty1

    Public Property SitePriceForDisplay() As String
        Get
            Return Me.sitePriceForDisplayField
        End Get
        Set(ByVal value As String)
            Me.sitePriceForDisplayField = value
        End Set
    End Property

    Public Property GlobalProduct() As InternalProduct
        Get
            Return Me.globalProductField
        End Get
        Set(ByVal value As InternalProduct)
            Me.globalProductField = value
        End Set
    End Property

    Public Property Sku() As String
        Get
            Return Me.skuField
        End Get
        Set(ByVal value As String)
            Me.skuField = value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return Me.productNameField
        End Get
        Set(ByVal value As String)
            Me.productNameField = value
        End Set
    End Property

    Public Property ProductTypeId() As String
        Get
            Return Me.productTypeIdField
        End Get
        Set(ByVal value As String)
            Me.productTypeIdField = value
        End Set
    End Property

    Public Property AdditionalImages() As ProductImage()
        Get
            Return Me.additionalImagesField
        End Get
        Set(ByVal value As ProductImage())
            Me.additionalImagesField = value
        End Set
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return Me.listPriceField
        End Get
        Set(ByVal value As Decimal)
            Me.listPriceField = value
        End Set
    End Property

    Public Property Reviews() As ProductReview()
        Get
            Return Me.reviewsField
        End Get
        Set(ByVal value As ProductReview())
            Me.reviewsField = value
        End Set
    End Property

    Public Property SitePrice() As Decimal
        Get
            Return Me.sitePriceField
        End Get
        Set(ByVal value As Decimal)
            Me.sitePriceField = value
        End Set
    End Property

    Public Property CurrentPriceOverrideText() As String
        Get
            Return Me.currentPriceOverrideTextField
        End Get
        Set(ByVal value As String)
            Me.currentPriceOverrideTextField = value
        End Set
    End Property

    Public Property SitePriceOverrideText() As String
        Get
            Return Me.sitePriceOverrideTextField
        End Get
        Set(ByVal value As String)
            Me.sitePriceOverrideTextField = value
        End Set
    End Property

    Public Property SiteCost() As Decimal
        Get
            Return Me.siteCostField
        End Get
        Set(ByVal value As Decimal)
            Me.siteCostField = value
        End Set
    End Property

    Public Property MetaKeywords() As String
        Get
            Return Me.metaKeywordsField
        End Get
        Set(ByVal value As String)
            Me.metaKeywordsField = value
        End Set
    End Property

    Public Property MetaDescription() As String
        Get
            Return Me.metaDescriptionField
        End Get
        Set(ByVal value As String)
            Me.metaDescriptionField = value
        End Set
    End Property

    Public Property MetaTitle() As String
        Get
            Return Me.metaTitleField
        End Get
        Set(ByVal value As String)
            Me.metaTitleField = value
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

    Public Property TaxClass() As String
        Get
            Return Me.taxClassField
        End Get
        Set(ByVal value As String)
            Me.taxClassField = value
        End Set
    End Property

    Public Property NonShipping() As Boolean
        Get
            Return Me.nonShippingField
        End Get
        Set(ByVal value As Boolean)
            Me.nonShippingField = value
        End Set
    End Property

    Public Property ShipSeparately() As Boolean
        Get
            Return Me.shipSeparatelyField
        End Get
        Set(ByVal value As Boolean)
            Me.shipSeparatelyField = value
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

    Public Property ShippingWeight() As Decimal
        Get
            Return Me.shippingWeightField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingWeightField = value
        End Set
    End Property

    Public Property ShippingLength() As Decimal
        Get
            Return Me.shippingLengthField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingLengthField = value
        End Set
    End Property

    Public Property ShippingWidth() As Decimal
        Get
            Return Me.shippingWidthField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingWidthField = value
        End Set
    End Property

    Public Property ShippingHeight() As Decimal
        Get
            Return Me.shippingHeightField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingHeightField = value
        End Set
    End Property

    Public Property SpecialProductType() As SpecialProductTypes1
        Get
            Return Me.specialProductTypeField
        End Get
        Set(ByVal value As SpecialProductTypes1)
            Me.specialProductTypeField = value
        End Set
    End Property

    Public Property Status() As ProductStatus
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As ProductStatus)
            Me.statusField = value
        End Set
    End Property

    Public Property ImageFileSmall() As String
        Get
            Return Me.imageFileSmallField
        End Get
        Set(ByVal value As String)
            Me.imageFileSmallField = value
        End Set
    End Property

    Public Property ImageFileSmallAlternateText() As String
        Get
            Return Me.imageFileSmallAlternateTextField
        End Get
        Set(ByVal value As String)
            Me.imageFileSmallAlternateTextField = value
        End Set
    End Property

    Public Property ImageFileMedium() As String
        Get
            Return Me.imageFileMediumField
        End Get
        Set(ByVal value As String)
            Me.imageFileMediumField = value
        End Set
    End Property

    Public Property ImageFileMediumAlternateText() As String
        Get
            Return Me.imageFileMediumAlternateTextField
        End Get
        Set(ByVal value As String)
            Me.imageFileMediumAlternateTextField = value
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

    Public Property MinimumQty() As Integer
        Get
            Return Me.minimumQtyField
        End Get
        Set(ByVal value As Integer)
            Me.minimumQtyField = value
        End Set
    End Property

    Public Property ParentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set(ByVal value As String)
            Me.parentIdField = value
        End Set
    End Property

    Public Property VariantDisplay() As VariantDisplayMode
        Get
            Return Me.variantDisplayField
        End Get
        Set(ByVal value As VariantDisplayMode)
            Me.variantDisplayField = value
        End Set
    End Property

    Public Property ProductURL() As String
        Get
            Return Me.productURLField
        End Get
        Set(ByVal value As String)
            Me.productURLField = value
        End Set
    End Property

    ''' <summary>
    ''' These attributes name the only item types the serializer accepts in ChoicesAndInputs. It
    ''' gives each type its own element name and, when reading, uses that name to pick the class to
    ''' create. Putting any other object into the array, such as a plain String, makes serialization
    ''' throw an InvalidOperationException.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductChoice)),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductInput)),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductModifier))>  _
    Public Property ChoicesAndInputs() As Object()
        Get
            Return Me.choicesAndInputsField
        End Get
        Set(ByVal value As Object())
            Me.choicesAndInputsField = value
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return Me.shortDescriptionField
        End Get
        Set(ByVal value As String)
            Me.shortDescriptionField = value
        End Set
    End Property

    Public Property LongDescription() As String
        Get
            Return Me.longDescriptionField
        End Get
        Set(ByVal value As String)
            Me.longDescriptionField = value
        End Set
    End Property

    Public Property ManufacturerId() As String
        Get
            Return Me.manufacturerIdField
        End Get
        Set(ByVal value As String)
            Me.manufacturerIdField = value
        End Set
    End Property

    Public Property VendorId() As String
        Get
            Return Me.vendorIdField
        End Get
        Set(ByVal value As String)
            Me.vendorIdField = value
        End Set
    End Property

    Public Property GiftWrapAllowed() As Boolean
        Get
            Return Me.giftWrapAllowedField
        End Get
        Set(ByVal value As Boolean)
            Me.giftWrapAllowedField = value
        End Set
    End Property

    Public Property ExtraShipFee() As Decimal
        Get
            Return Me.extraShipFeeField
        End Get
        Set(ByVal value As Decimal)
            Me.extraShipFeeField = value
        End Set
    End Property

    Public Property Keywords() As String
        Get
            Return Me.keywordsField
        End Get
        Set(ByVal value As String)
            Me.keywordsField = value
        End Set
    End Property

    Public Property TemplateName() As String
        Get
            Return Me.templateNameField
        End Get
        Set(ByVal value As String)
            Me.templateNameField = value
        End Set
    End Property

    Public Property PreContentColumnId() As String
        Get
            Return Me.preContentColumnIdField
        End Get
        Set(ByVal value As String)
            Me.preContentColumnIdField = value
        End Set
    End Property

    Public Property PostContentColumnId() As String
        Get
            Return Me.postContentColumnIdField
        End Get
        Set(ByVal value As String)
            Me.postContentColumnIdField = value
        End Set
    End Property

    Public Property RewriteUrl() As String
        Get
            Return Me.rewriteUrlField
        End Get
        Set(ByVal value As String)
            Me.rewriteUrlField = value
        End Set
    End Property

    Public Property ChoiceCombinations() As ProductChoiceCombination()
        Get
            Return Me.choiceCombinationsField
        End Get
        Set(ByVal value As ProductChoiceCombination())
            Me.choiceCombinationsField = value
        End Set
    End Property

    Public Property Categories() As String()
        Get
            Return Me.categoriesField
        End Get
        Set(ByVal value As String())
            Me.categoriesField = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return Me.isNewField
        End Get
        Set(ByVal value As Boolean)
            Me.isNewField = value
        End Set
    End Property

    Public Property GiftCertificateCodePattern() As String
        Get
            Return Me.giftCertificateCodePatternField
        End Get
        Set(ByVal value As String)
            Me.giftCertificateCodePatternField = value
        End Set
    End Property

    Public Property PreTransformLongDescription() As String
        Get
            Return Me.preTransformLongDescriptionField
        End Get
        Set(ByVal value As String)
            Me.preTransformLongDescriptionField = value
        End Set
    End Property

    Public Property HasVariants() As Boolean
        Get
            Return Me.hasVariantsField
        End Get
        Set(ByVal value As Boolean)
            Me.hasVariantsField = value
        End Set
    End Property

    Public Property TrackInventory() As Boolean
        Get
            Return Me.trackInventoryField
        End Get
        Set(ByVal value As Boolean)
            Me.trackInventoryField = value
        End Set
    End Property

    Public Property OutOfStockMode() As ProductInventoryMode1
        Get
            Return Me.outOfStockModeField
        End Get
        Set(ByVal value As ProductInventoryMode1)
            Me.outOfStockModeField = value
        End Set
    End Property

    Public Property CustomProperties() As CustomProperty1()
        Get
            Return Me.customPropertiesField
        End Get
        Set(ByVal value As CustomProperty1())
            Me.customPropertiesField = value
        End Set
    End Property
End Class

''' <summary>
''' InternalProduct sits in the Product schema namespace, and BusinessEntityBase3 lists it in an
''' XmlInclude, so it can be written where that base is declared. It lacks GlobalProduct,
''' SitePriceForDisplay, CurrentPriceOverrideText and CustomProperties, so those values live only on
''' Product.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Public Class InternalProduct
    Inherits CustomizableManagedDataBusinessEntityBaseOfInternalProduct

    ''' <summary>
    ''' Most scalar fields here share name and type with Product and can be copied one to one. The
    ''' members whose types differ are Reviews, SpecialProductType, ChoiceCombinations,
    ''' OutOfStockMode and the item classes allowed in ChoicesAndInputs.
    ''' </summary>
    Private skuField As String

    Private productNameField As String

    Private productTypeIdField As String

    Private additionalImagesField() As ProductImage

    Private listPriceField As Decimal

    ''' <summary>
    ''' Reviews is typed ProductReview1, whose base BusinessEntityBase3 gives each review its own
    ''' Bvin and LastUpdated.
    ''' </summary>
    Private reviewsField() As ProductReview1

    Private sitePriceField As Decimal

    Private sitePriceOverrideTextField As String

    Private siteCostField As Decimal

    Private metaKeywordsField As String

    Private metaDescriptionField As String

    Private metaTitleField As String

    Private taxExemptField As Boolean

    Private taxClassField As String

    Private nonShippingField As Boolean

    Private shipSeparatelyField As Boolean

    Private shippingModeField As ShippingMode

    Private shippingWeightField As Decimal

    Private shippingLengthField As Decimal

    Private shippingWidthField As Decimal

    Private shippingHeightField As Decimal

    ''' <summary>
    ''' SpecialProductType uses the unsuffixed SpecialProductTypes enum, unlike the field of the
    ''' same name on Product.
    ''' </summary>
    Private specialProductTypeField As SpecialProductTypes

    Private statusField As ProductStatus

    Private imageFileSmallField As String

    Private imageFileSmallAlternateTextField As String

    Private imageFileMediumField As String

    Private imageFileMediumAlternateTextField As String

    Private creationDateField As Date

    Private minimumQtyField As Integer

    Private parentIdField As String

    Private variantDisplayField As VariantDisplayMode

    Private productURLField As String

    ''' <summary>
    ''' As on Product, this Object array is typed loosely; its attribute list on ChoicesAndInputs
    ''' decides which item classes survive serialization.
    ''' </summary>
    Private choicesAndInputsField() As Object

    Private shortDescriptionField As String

    Private longDescriptionField As String

    Private manufacturerIdField As String

    Private vendorIdField As String

    Private giftWrapAllowedField As Boolean

    Private extraShipFeeField As Decimal

    Private keywordsField As String

    Private templateNameField As String

    Private preContentColumnIdField As String

    Private postContentColumnIdField As String

    Private rewriteUrlField As String

    ''' <summary>
    ''' ChoiceCombinations uses ProductChoiceCombination1, which BusinessEntityBase3 lists in an
    ''' XmlInclude alongside its ManagedData base.
    ''' </summary>
    Private choiceCombinationsField() As ProductChoiceCombination1

    Private categoriesField() As String

    Private isNewField As Boolean

    Private giftCertificateCodePatternField As String

    Private preTransformLongDescriptionField As String

    Private hasVariantsField As Boolean

    Private trackInventoryField As Boolean

    ''' <summary>
    ''' OutOfStockMode uses the unsuffixed ProductInventoryMode enum, which differs from the Product
    ''' field's enum type.
    ''' </summary>
    Private outOfStockModeField As ProductInventoryMode

    Public Property Sku() As String
        Get
            Return Me.skuField
        End Get
        Set(ByVal value As String)
            Me.skuField = value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return Me.productNameField
        End Get
        Set(ByVal value As String)
            Me.productNameField = value
        End Set
    End Property

    Public Property ProductTypeId() As String
        Get
            Return Me.productTypeIdField
        End Get
        Set(ByVal value As String)
            Me.productTypeIdField = value
        End Set
    End Property

    Public Property AdditionalImages() As ProductImage()
        Get
            Return Me.additionalImagesField
        End Get
        Set(ByVal value As ProductImage())
            Me.additionalImagesField = value
        End Set
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return Me.listPriceField
        End Get
        Set(ByVal value As Decimal)
            Me.listPriceField = value
        End Set
    End Property

    Public Property Reviews() As ProductReview1()
        Get
            Return Me.reviewsField
        End Get
        Set(ByVal value As ProductReview1())
            Me.reviewsField = value
        End Set
    End Property

    ''' <summary>
    ''' SitePrice is a Decimal like Product.SitePrice, but this class has no display string beside
    ''' it, so any formatted price has to be produced elsewhere.
    ''' </summary>
    Public Property SitePrice() As Decimal
        Get
            Return Me.sitePriceField
        End Get
        Set(ByVal value As Decimal)
            Me.sitePriceField = value
        End Set
    End Property

    Public Property SitePriceOverrideText() As String
        Get
            Return Me.sitePriceOverrideTextField
        End Get
        Set(ByVal value As String)
            Me.sitePriceOverrideTextField = value
        End Set
    End Property

    Public Property SiteCost() As Decimal
        Get
            Return Me.siteCostField
        End Get
        Set(ByVal value As Decimal)
            Me.siteCostField = value
        End Set
    End Property

    Public Property MetaKeywords() As String
        Get
            Return Me.metaKeywordsField
        End Get
        Set(ByVal value As String)
            Me.metaKeywordsField = value
        End Set
    End Property

    Public Property MetaDescription() As String
        Get
            Return Me.metaDescriptionField
        End Get
        Set(ByVal value As String)
            Me.metaDescriptionField = value
        End Set
    End Property

    Public Property MetaTitle() As String
        Get
            Return Me.metaTitleField
        End Get
        Set(ByVal value As String)
            Me.metaTitleField = value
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

    Public Property TaxClass() As String
        Get
            Return Me.taxClassField
        End Get
        Set(ByVal value As String)
            Me.taxClassField = value
        End Set
    End Property

    Public Property NonShipping() As Boolean
        Get
            Return Me.nonShippingField
        End Get
        Set(ByVal value As Boolean)
            Me.nonShippingField = value
        End Set
    End Property

    Public Property ShipSeparately() As Boolean
        Get
            Return Me.shipSeparatelyField
        End Get
        Set(ByVal value As Boolean)
            Me.shipSeparatelyField = value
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

    Public Property ShippingWeight() As Decimal
        Get
            Return Me.shippingWeightField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingWeightField = value
        End Set
    End Property

    Public Property ShippingLength() As Decimal
        Get
            Return Me.shippingLengthField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingLengthField = value
        End Set
    End Property

    Public Property ShippingWidth() As Decimal
        Get
            Return Me.shippingWidthField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingWidthField = value
        End Set
    End Property

    Public Property ShippingHeight() As Decimal
        Get
            Return Me.shippingHeightField
        End Get
        Set(ByVal value As Decimal)
            Me.shippingHeightField = value
        End Set
    End Property

    Public Property SpecialProductType() As SpecialProductTypes
        Get
            Return Me.specialProductTypeField
        End Get
        Set(ByVal value As SpecialProductTypes)
            Me.specialProductTypeField = value
        End Set
    End Property

    Public Property Status() As ProductStatus
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As ProductStatus)
            Me.statusField = value
        End Set
    End Property

    Public Property ImageFileSmall() As String
        Get
            Return Me.imageFileSmallField
        End Get
        Set(ByVal value As String)
            Me.imageFileSmallField = value
        End Set
    End Property

    Public Property ImageFileSmallAlternateText() As String
        Get
            Return Me.imageFileSmallAlternateTextField
        End Get
        Set(ByVal value As String)
            Me.imageFileSmallAlternateTextField = value
        End Set
    End Property

    Public Property ImageFileMedium() As String
        Get
            Return Me.imageFileMediumField
        End Get
        Set(ByVal value As String)
            Me.imageFileMediumField = value
        End Set
    End Property

    Public Property ImageFileMediumAlternateText() As String
        Get
            Return Me.imageFileMediumAlternateTextField
        End Get
        Set(ByVal value As String)
            Me.imageFileMediumAlternateTextField = value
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

    Public Property MinimumQty() As Integer
        Get
            Return Me.minimumQtyField
        End Get
        Set(ByVal value As Integer)
            Me.minimumQtyField = value
        End Set
    End Property

    Public Property ParentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set(ByVal value As String)
            Me.parentIdField = value
        End Set
    End Property

    Public Property VariantDisplay() As VariantDisplayMode
        Get
            Return Me.variantDisplayField
        End Get
        Set(ByVal value As VariantDisplayMode)
            Me.variantDisplayField = value
        End Set
    End Property

    Public Property ProductURL() As String
        Get
            Return Me.productURLField
        End Get
        Set(ByVal value As String)
            Me.productURLField = value
        End Set
    End Property

    ''' <summary>
    ''' ProductInput appears in this list and in Product's list, so an input item can go in either
    ''' array unchanged. Choices and modifiers must be the suffixed ProductChoice1 and
    ''' ProductModifier1 classes here.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductChoice1)),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductModifier1)),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(ProductInput))>  _
    Public Property ChoicesAndInputs() As Object()
        Get
            Return Me.choicesAndInputsField
        End Get
        Set(ByVal value As Object())
            Me.choicesAndInputsField = value
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return Me.shortDescriptionField
        End Get
        Set(ByVal value As String)
            Me.shortDescriptionField = value
        End Set
    End Property

    Public Property LongDescription() As String
        Get
            Return Me.longDescriptionField
        End Get
        Set(ByVal value As String)
            Me.longDescriptionField = value
        End Set
    End Property

    Public Property ManufacturerId() As String
        Get
            Return Me.manufacturerIdField
        End Get
        Set(ByVal value As String)
            Me.manufacturerIdField = value
        End Set
    End Property

    Public Property VendorId() As String
        Get
            Return Me.vendorIdField
        End Get
        Set(ByVal value As String)
            Me.vendorIdField = value
        End Set
    End Property

    Public Property GiftWrapAllowed() As Boolean
        Get
            Return Me.giftWrapAllowedField
        End Get
        Set(ByVal value As Boolean)
            Me.giftWrapAllowedField = value
        End Set
    End Property

    Public Property ExtraShipFee() As Decimal
        Get
            Return Me.extraShipFeeField
        End Get
        Set(ByVal value As Decimal)
            Me.extraShipFeeField = value
        End Set
    End Property

    Public Property Keywords() As String
        Get
            Return Me.keywordsField
        End Get
        Set(ByVal value As String)
            Me.keywordsField = value
        End Set
    End Property

    Public Property TemplateName() As String
        Get
            Return Me.templateNameField
        End Get
        Set(ByVal value As String)
            Me.templateNameField = value
        End Set
    End Property

    Public Property PreContentColumnId() As String
        Get
            Return Me.preContentColumnIdField
        End Get
        Set(ByVal value As String)
            Me.preContentColumnIdField = value
        End Set
    End Property

    Public Property PostContentColumnId() As String
        Get
            Return Me.postContentColumnIdField
        End Get
        Set(ByVal value As String)
            Me.postContentColumnIdField = value
        End Set
    End Property

    Public Property RewriteUrl() As String
        Get
            Return Me.rewriteUrlField
        End Get
        Set(ByVal value As String)
            Me.rewriteUrlField = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the array reference it receives. Sharing one array between two products
    ''' means edits through either one affect both.
    ''' </summary>
    Public Property ChoiceCombinations() As ProductChoiceCombination1()
        Get
            Return Me.choiceCombinationsField
        End Get
        Set(ByVal value As ProductChoiceCombination1())
            Me.choiceCombinationsField = value
        End Set
    End Property

    Public Property Categories() As String()
        Get
            Return Me.categoriesField
        End Get
        Set(ByVal value As String())
            Me.categoriesField = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return Me.isNewField
        End Get
        Set(ByVal value As Boolean)
            Me.isNewField = value
        End Set
    End Property

    Public Property GiftCertificateCodePattern() As String
        Get
            Return Me.giftCertificateCodePatternField
        End Get
        Set(ByVal value As String)
            Me.giftCertificateCodePatternField = value
        End Set
    End Property

    Public Property PreTransformLongDescription() As String
        Get
            Return Me.preTransformLongDescriptionField
        End Get
        Set(ByVal value As String)
            Me.preTransformLongDescriptionField = value
        End Set
    End Property

    Public Property HasVariants() As Boolean
        Get
            Return Me.hasVariantsField
        End Get
        Set(ByVal value As Boolean)
            Me.hasVariantsField = value
        End Set
    End Property

    Public Property TrackInventory() As Boolean
        Get
            Return Me.trackInventoryField
        End Get
        Set(ByVal value As Boolean)
            Me.trackInventoryField = value
        End Set
    End Property

    Public Property OutOfStockMode() As ProductInventoryMode
        Get
            Return Me.outOfStockModeField
        End Get
        Set(ByVal value As ProductInventoryMode)
            Me.outOfStockModeField = value
        End Set
    End Property
End Class

''' <summary>
''' ProductImage inherits Bvin and LastUpdated from BusinessEntityBase4. Both product classes hold
''' arrays of this one type, so images move between them without conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductImage")>  _
Public Class ProductImage
    Inherits BusinessEntityBase4

    ''' <summary>
    ''' ProductId links the image back to a product by string key. It is not checked against the
    ''' product whose array holds the image.
    ''' </summary>
    Private productIdField As String

    Private fileNameField As String

    Private captionField As String

    Private alternateTextField As String

    ''' <summary>
    ''' SortOrder is stored but not applied. Arrays keep whatever order they were given, and images
    ''' that all default to 0 have no order set by this code.
    ''' </summary>
    Private sortOrderField As Integer

    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set(ByVal value As String)
            Me.productIdField = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me.fileNameField
        End Get
        Set(ByVal value As String)
            Me.fileNameField = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return Me.captionField
        End Get
        Set(ByVal value As String)
            Me.captionField = value
        End Set
    End Property

    ''' <summary>
    ''' AlternateText and Caption are independent strings; neither is filled in from the other or
    ''' from FileName.
    ''' </summary>
    Public Property AlternateText() As String
        Get
            Return Me.alternateTextField
        End Get
        Set(ByVal value As String)
            Me.alternateTextField = value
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
''' BusinessEntityBase4 uses the XML name BusinessEntityBase in the ProductImage namespace. Its
''' XmlInclude of ProductImage lets an image be serialized through a member typed as this base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductImage)),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductImage")>  _
Public MustInherit Class BusinessEntityBase4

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
''' ProductReview1 is written under the XML name ProductReview in the Product namespace. Its
''' suffixed VB name keeps it apart from the ProductReview class used by Product.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProductReview", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product")>  _
Public Class ProductReview1
    Inherits BusinessEntityBase3

    ''' <summary>
    ''' UserID and ProductBvin are string keys only; nothing here loads the user or the product they
    ''' name.
    ''' </summary>
    Private userIDField As String

    Private productBvinField As String

    Private reviewDateField As Date

    ''' <summary>
    ''' Rating uses the ProductReviewRating1 enum and starts at its zero value when unset.
    ''' </summary>
    Private ratingField As ProductReviewRating1

    ''' <summary>
    ''' Karma is an Integer with no bounds, so negative values are stored as given, and it defaults
    ''' to 0.
    ''' </summary>
    Private karmaField As Integer

    Private descriptionField As String

    ''' <summary>
    ''' Approved defaults to False, so a review built in code stays unapproved until the flag is set
    ''' explicitly.
    ''' </summary>
    Private approvedField As Boolean

    ''' <summary>
    ''' ProductName is a stored copy, not looked up from ProductBvin, so it can drift from the
    ''' product's current name.
    ''' </summary>
    Private productNameField As String

    Public Property UserID() As String
        Get
            Return Me.userIDField
        End Get
        Set(ByVal value As String)
            Me.userIDField = value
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

    Public Property ReviewDate() As Date
        Get
            Return Me.reviewDateField
        End Get
        Set(ByVal value As Date)
            Me.reviewDateField = value
        End Set
    End Property

    Public Property Rating() As ProductReviewRating1
        Get
            Return Me.ratingField
        End Get
        Set(ByVal value As ProductReviewRating1)
            Me.ratingField = value
        End Set
    End Property

    Public Property Karma() As Integer
        Get
            Return Me.karmaField
        End Get
        Set(ByVal value As Integer)
            Me.karmaField = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    Public Property Approved() As Boolean
        Get
            Return Me.approvedField
        End Get
        Set(ByVal value As Boolean)
            Me.approvedField = value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return Me.productNameField
        End Get
        Set(ByVal value As String)
            Me.productNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Each XmlInclude here registers a subclass with XmlSerializer whenever this base is used, letting
''' any of them appear where BusinessEntityBase3 is declared. A new subclass written through a
''' base-typed member needs its own XmlInclude added here, or serialization throws.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomizableManagedDataBusinessEntityBaseOfInternalProduct)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductModifier1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceInputBase1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceInputBase1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductReview1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoice1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductChoiceCombination1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ManagedDataBusinessEntityBaseOfProductChoiceCombination1)),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/Product"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomizableBusinessEntityBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InternalProduct))>  _
Public MustInherit Class BusinessEntityBase3

    ''' <summary>
    ''' Bvin has the same role as in the other two BusinessEntityBase classes. It is a separate
    ''' field, though, so the three bases share no code.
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

    ''' <summary>
    ''' LastUpdated is stored as set and never stamped automatically when other properties change.
    ''' </summary>
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set(ByVal value As Date)
            Me.lastUpdatedField = value
        End Set
    End Property
End Class
