' Plain data carriers for store records: product stock, filters, cross-sells, workflows and their
' steps, print and e-mail templates, policies, content columns, price groups, drop-ship notices,
' question definitions, gift certificates and searches. Each class inherits BusinessEntityBase,
' and each property reads or writes exactly one private field with no validation, conversion or
' derived value. Parents reach children through arrays (Workflow to WorkFlowStep, Policy to
' PolicyBlock, ContentColumn to ContentBlock, each question to its option type), while children
' point back only by a string ID. All classes share one XmlType namespace, so XmlSerializer turns
' public property names into XML element names. There is no shared state and no required call
' order beyond constructing an object and then setting its properties.
Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Holds stock figures for one product, identified by the ProductBvin string. XmlSerializer works
''' from the public properties and runtime serialization under the Serializable attribute works from
''' the private fields by name. Renaming a property changes the XML, and renaming a field changes
''' the runtime format. DebuggerStepThrough makes the debugger step over these accessors.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class ProductInventory
    Inherits BusinessEntityBase

#Region " Private Members "

    Private productBvinField As String

    ''' <summary>
    ''' The four quantity fields are independent, and no setter updates another. Setting
    ''' QuantityAvailable to 10 and QuantityReserved to 3 leaves QuantityAvailableForSale at its
    ''' last stored value (0 on a new object), not 7. The caller must set it. Decimal keeps
    ''' fractional amounts such as 2.5 without rounding.
    ''' </summary>
    Private quantityAvailableForSaleField As Decimal

    Private quantityAvailableField As Decimal

    Private quantityReservedField As Decimal

    Private quantityOutOfStockPointField As Decimal

    ''' <summary>
    ''' Starts at the enum's zero value until set. XmlSerializer writes the member name, and for a
    ''' non-flags enum a value that matches no member makes serialization throw.
    ''' </summary>
    Private statusField As ProductInventoryStatus

#End Region

    ''' <summary>
    ''' Leaves strings as Nothing, numbers as 0 and the enum at zero. XmlSerializer needs a public
    ''' parameterless constructor to build instances when reading XML, so keep this one if another
    ''' constructor is added.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Property ProductBvin() As String
        Get
            Return Me.productBvinField
        End Get
        Set(ByVal value As String)
            Me.productBvinField = value
        End Set
    End Property

    Public Property QuantityAvailableForSale() As Decimal
        Get
            Return Me.quantityAvailableForSaleField
        End Get
        Set(ByVal value As Decimal)
            Me.quantityAvailableForSaleField = value
        End Set
    End Property

    Public Property QuantityAvailable() As Decimal
        Get
            Return Me.quantityAvailableField
        End Get
        Set(ByVal value As Decimal)
            Me.quantityAvailableField = value
        End Set
    End Property

    Public Property QuantityReserved() As Decimal
        Get
            Return Me.quantityReservedField
        End Get
        Set(ByVal value As Decimal)
            Me.quantityReservedField = value
        End Set
    End Property

    Public Property QuantityOutOfStockPoint() As Decimal
        Get
            Return Me.quantityOutOfStockPointField
        End Get
        Set(ByVal value As Decimal)
            Me.quantityOutOfStockPointField = value
        End Set
    End Property

    Public Property Status() As ProductInventoryStatus
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As ProductInventoryStatus)
            Me.statusField = value
        End Set
    End Property

End Class

''' <summary>
''' Describes a named filter entirely as text. Page is a String, so no parsing or range check
''' happens here: "2" and "two" are stored alike, and any conversion is left to the reader.
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ProductFilter
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    ''' <summary>
    ''' Criteria is opaque to this class. XmlSerializer omits the element when the value is Nothing
    ''' but writes an empty element for "". Reading back gives Nothing and "" respectively, so the
    ''' two cases stay distinct.
    ''' </summary>
    Private criteriaField As String

    Private pageField As String

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property Criteria() As String
        Get
            Return Me.criteriaField
        End Get
        Set(ByVal value As String)
            Me.criteriaField = value
        End Set
    End Property

    Public Property Page() As String
        Get
            Return Me.pageField
        End Get
        Set(ByVal value As String)
            Me.pageField = value
        End Set
    End Property

End Class

''' <summary>
''' Links two products through their ID strings, CrossSellBvin and ProductBvin. Nothing checks that
''' either is set or that they differ.
''' </summary>
<System.Serializable(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class ProductCrossSell
    Inherits BusinessEntityBase

#Region " Private Members "

    Private crossSellBvinField As String

    Private productBvinField As String

    ''' <summary>
    ''' Order is a plain Integer that this class never uses to sort anything. Duplicates, gaps and
    ''' negatives are accepted, so arranging several cross-sells is up to the code holding them.
    ''' </summary>
    Private orderField As Integer

    Private descriptionOverrideField As String

#End Region

    Public Sub New()
    End Sub

    Public Property CrossSellBvin() As String
        Get
            Return Me.crossSellBvinField
        End Get
        Set(ByVal value As String)
            Me.crossSellBvinField = value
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

    ''' <summary>
    ''' The square brackets let a keyword-like word serve as an identifier. Callers and
    ''' XmlSerializer see the property simply as Order.
    ''' </summary>
    Public Property [Order]() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given, with no fallback to another description when it is Nothing or
    ''' empty.
    ''' </summary>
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
''' One step of a workflow. It refers to its parent only through the WorkFlowBvin string, not an
''' object reference, so a Workflow holding its steps serializes as a tree with no cycle.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class WorkFlowStep
    Inherits BusinessEntityBase

#Region " Private Members "

    Private workFlowBvinField As String

    ''' <summary>
    ''' No uniqueness or range rule applies: two steps with the same SortOrder are both accepted,
    ''' and the Steps array keeps whatever order it was given.
    ''' </summary>
    Private sortOrderField As Integer

    Private controlNameField As String

    ''' <summary>
    ''' DisplayName and ControlName are independent strings, and setting one never fills in the
    ''' other.
    ''' </summary>
    Private displayNameField As String

    Private stepNameField As String

#End Region

    Public Sub New()
    End Sub

    Public Property WorkFlowBvin() As String
        Get
            Return Me.workFlowBvinField
        End Get
        Set(ByVal value As String)
            Me.workFlowBvinField = value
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

    Public Property ControlName() As String
        Get
            Return Me.controlNameField
        End Get
        Set(ByVal value As String)
            Me.controlNameField = value
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

    Public Property StepName() As String
        Get
            Return Me.stepNameField
        End Get
        Set(ByVal value As String)
            Me.stepNameField = value
        End Set
    End Property

End Class

''' <summary>
''' Groups WorkFlowStep objects in Steps. Assigning the array does not set or check each step's
''' WorkFlowBvin, so a step can name a different workflow than the one holding it unless the caller
''' keeps them aligned.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class Workflow
    Inherits BusinessEntityBase

#Region " Private Members "

    ''' <summary>
    ''' The array is kept by reference: the getter returns the same array the setter received, so
    ''' changing an element through any reference changes this object. XmlSerializer writes a Steps
    ''' element wrapping one element per item. Nothing omits the element, and an empty array writes
    ''' an empty wrapper.
    ''' </summary>
    Private stepsField() As WorkFlowStep

    Private nameField As String

    ''' <summary>
    ''' A plain flag. Nothing in this class prevents changes when it is True.
    ''' </summary>
    Private systemWorkFlowField As Boolean

    Private contextTypeField As WorkFlowType

#End Region

    Public Sub New()
    End Sub

    Public Property Steps() As WorkFlowStep()
        Get
            Return Me.stepsField
        End Get
        Set(ByVal value As WorkFlowStep())
            Me.stepsField = value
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

    Public Property SystemWorkFlow() As Boolean
        Get
            Return Me.systemWorkFlowField
        End Get
        Set(ByVal value As Boolean)
            Me.systemWorkFlowField = value
        End Set
    End Property

    Public Property ContextType() As WorkFlowType
        Get
            Return Me.contextTypeField
        End Get
        Set(ByVal value As WorkFlowType)
            Me.contextTypeField = value
        End Set
    End Property

End Class

''' <summary>
''' Carries a printable template as two separate strings, Body and RepeatingSection. This class
''' neither merges them nor expands the repeating part, it only stores both.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DebuggerStepThrough()> _
Public Class PrintTemplate
    Inherits BusinessEntityBase

#Region " Private Members "

    Private displayNameField As String

    Private bodyField As String

    Private repeatingSectionField As String

    ''' <summary>
    ''' Only a stored flag, and no behaviour in this class depends on it.
    ''' </summary>
    Private systemTemplateField As Boolean

#End Region

    Public Sub New()
    End Sub

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return Me.bodyField
        End Get
        Set(ByVal value As String)
            Me.bodyField = value
        End Set
    End Property

    Public Property RepeatingSection() As String
        Get
            Return Me.repeatingSectionField
        End Get
        Set(ByVal value As String)
            Me.repeatingSectionField = value
        End Set
    End Property

    Public Property SystemTemplate() As Boolean
        Get
            Return Me.systemTemplateField
        End Get
        Set(ByVal value As Boolean)
            Me.systemTemplateField = value
        End Set
    End Property

End Class

''' <summary>
''' A titled policy made of PolicyBlock items. As with Workflow, each block's PolicyID is its own
''' string and is not tied to this Policy when Blocks is assigned.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class Policy
    Inherits BusinessEntityBase

#Region " Private Members "

    Private titleField As String

    Private systemPolicyField As Boolean

    ''' <summary>
    ''' Shares the caller's array rather than a copy, so edits to the array after Set are visible
    ''' here. Nothing and an empty array serialize differently: the first omits the element and the
    ''' second writes an empty one.
    ''' </summary>
    Private blocksField() As PolicyBlock

#End Region

    Public Sub New()
    End Sub

    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set(ByVal value As String)
            Me.titleField = value
        End Set
    End Property

    Public Property SystemPolicy() As Boolean
        Get
            Return Me.systemPolicyField
        End Get
        Set(ByVal value As Boolean)
            Me.systemPolicyField = value
        End Set
    End Property

    Public Property Blocks() As PolicyBlock()
        Get
            Return Me.blocksField
        End Get
        Set(ByVal value As PolicyBlock())
            Me.blocksField = value
        End Set
    End Property

End Class

''' <summary>
''' Description and DescriptionPreTransform sit side by side, but no transform runs here. Setting
''' one leaves the other unchanged, so the two can disagree until the caller updates both.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class PolicyBlock
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    Private descriptionField As String

    Private descriptionPreTransformField As String

    ''' <summary>
    ''' Any Integer is accepted. Ordering blocks by this value happens outside this class.
    ''' </summary>
    Private sortOrderField As Integer

    Private policyIDField As String

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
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

    Public Property DescriptionPreTransform() As String
        Get
            Return Me.descriptionPreTransformField
        End Get
        Set(ByVal value As String)
            Me.descriptionPreTransformField = value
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

    Public Property PolicyID() As String
        Get
            Return Me.policyIDField
        End Get
        Set(ByVal value As String)
            Me.policyIDField = value
        End Set
    End Property

End Class

''' <summary>
''' Shared contact details for a vendor or manufacturer: a display name, an e-mail address, an
''' Address value and the ID of a drop-ship e-mail template. EmailAddress is stored without any
''' format check.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class VendorManufacturerBase
    Inherits BusinessEntityBase

#Region " Private Members "

    Private displayNameField As String

    Private emailAddressField As String

    Private addressField As Address

    ''' <summary>
    ''' Only an ID string. No EmailTemplate is loaded or looked up here, so an empty or stale ID is
    ''' kept as given.
    ''' </summary>
    Private dropShipEmailTemplateIdField As String

#End Region

    Public Sub New()
    End Sub

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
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

    Public Property Address() As Address
        Get
            Return Me.addressField
        End Get
        Set(ByVal value As Address)
            Me.addressField = value
        End Set
    End Property

    Public Property DropShipEmailTemplateId() As String
        Get
            Return Me.dropShipEmailTemplateIdField
        End Get
        Set(ByVal value As String)
            Me.dropShipEmailTemplateIdField = value
        End Set
    End Property

End Class

''' <summary>
''' Holds a message template in parallel forms: Body, BodyPlainText and BodyPreTransform, plus the
''' same three for RepeatingSection. None is derived from another here, so each form must be set
''' separately, and a change to one leaves the others as they were.
''' </summary>
<System.Serializable(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class EmailTemplate
    Inherits BusinessEntityBase

#Region " Private Members "

    Private displayNameField As String

    Private fromField As String

    Private subjectField As String

    Private bodyField As String

    Private bodyPlainTextField As String

    Private bodyPreTransformField As String

    Private repeatingSectionField As String

    Private repeatingSectionPlainTextField As String

    Private repeatingSectionPreTransformField As String

    ''' <summary>
    ''' Only a flag. Choosing between the plain-text and the other body happens wherever the
    ''' template is used, not in this class.
    ''' </summary>
    Private sendInPlainTextField As Boolean

#End Region

    Public Sub New()
    End Sub

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

    ''' <summary>
    ''' Bracketed for the same reason as other keyword-like names. The property appears to callers
    ''' and in XML as From.
    ''' </summary>
    Public Property [From]() As String
        Get
            Return Me.fromField
        End Get
        Set(ByVal value As String)
            Me.fromField = value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return Me.subjectField
        End Get
        Set(ByVal value As String)
            Me.subjectField = value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return Me.bodyField
        End Get
        Set(ByVal value As String)
            Me.bodyField = value
        End Set
    End Property

    Public Property BodyPlainText() As String
        Get
            Return Me.bodyPlainTextField
        End Get
        Set(ByVal value As String)
            Me.bodyPlainTextField = value
        End Set
    End Property

    Public Property BodyPreTransform() As String
        Get
            Return Me.bodyPreTransformField
        End Get
        Set(ByVal value As String)
            Me.bodyPreTransformField = value
        End Set
    End Property

    Public Property RepeatingSection() As String
        Get
            Return Me.repeatingSectionField
        End Get
        Set(ByVal value As String)
            Me.repeatingSectionField = value
        End Set
    End Property

    Public Property RepeatingSectionPlainText() As String
        Get
            Return Me.repeatingSectionPlainTextField
        End Get
        Set(ByVal value As String)
            Me.repeatingSectionPlainTextField = value
        End Set
    End Property

    Public Property RepeatingSectionPreTransform() As String
        Get
            Return Me.repeatingSectionPreTransformField
        End Get
        Set(ByVal value As String)
            Me.repeatingSectionPreTransformField = value
        End Set
    End Property

    Public Property SendInPlainText() As Boolean
        Get
            Return Me.sendInPlainTextField
        End Get
        Set(ByVal value As Boolean)
            Me.sendInPlainTextField = value
        End Set
    End Property

End Class

''' <summary>
''' Pairs a RequestedUrl with a RedirectToUrl as raw strings. No trimming, case folding or loop
''' check is done, so a URL that redirects to itself is stored as given.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class CustomUrl
    Inherits BusinessEntityBase

#Region " Private Members "

    Private requestedUrlField As String

    Private redirectToUrlField As String

    Private systemUrlField As Boolean

    ''' <summary>
    ''' Free text with no format enforced here. It is serialized like any other string property.
    ''' </summary>
    Private systemDataField As String

#End Region

    Public Sub New()
    End Sub

    Public Property RequestedUrl() As String
        Get
            Return Me.requestedUrlField
        End Get
        Set(ByVal value As String)
            Me.requestedUrlField = value
        End Set
    End Property

    Public Property RedirectToUrl() As String
        Get
            Return Me.redirectToUrlField
        End Get
        Set(ByVal value As String)
            Me.redirectToUrlField = value
        End Set
    End Property

    Public Property SystemUrl() As Boolean
        Get
            Return Me.systemUrlField
        End Get
        Set(ByVal value As Boolean)
            Me.systemUrlField = value
        End Set
    End Property

    Public Property SystemData() As String
        Get
            Return Me.systemDataField
        End Get
        Set(ByVal value As String)
            Me.systemDataField = value
        End Set
    End Property

End Class

''' <summary>
''' A named column that carries ContentBlock items in Blocks. Each block's ColumnId is separate and
''' is not filled from this column when the array is set.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ContentColumn
    Inherits BusinessEntityBase

#Region " Private Members "

    Private displayNameField As String

    Private systemColumnField As Boolean

    ''' <summary>
    ''' The getter returns the stored array itself, so a caller that modifies an element is changing
    ''' this column's block.
    ''' </summary>
    Private blocksField() As ContentBlock

#End Region

    Public Sub New()
    End Sub

    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set(ByVal value As String)
            Me.displayNameField = value
        End Set
    End Property

    Public Property SystemColumn() As Boolean
        Get
            Return Me.systemColumnField
        End Get
        Set(ByVal value As Boolean)
            Me.systemColumnField = value
        End Set
    End Property

    Public Property Blocks() As ContentBlock()
        Get
            Return Me.blocksField
        End Get
        Set(ByVal value As ContentBlock())
            Me.blocksField = value
        End Set
    End Property

End Class

''' <summary>
''' Places one control in a column. ColumnId refers to its column by string only, and SortOrder
''' positions the block among its siblings without any uniqueness rule.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class ContentBlock
    Inherits BusinessEntityBase

#Region " Private Members "

    Private columnIdField As String

    Private sortOrderField As Integer

    Private controlNameField As String

#End Region

    Public Sub New()
    End Sub

    Public Property ColumnId() As String
        Get
            Return Me.columnIdField
        End Get
        Set(ByVal value As String)
            Me.columnIdField = value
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

    Public Property ControlName() As String
        Get
            Return Me.controlNameField
        End Get
        Set(ByVal value As String)
            Me.controlNameField = value
        End Set
    End Property

End Class

''' <summary>
''' Stores a pricing rule as a PricingType and an AdjustmentAmount but applies neither. No price is
''' computed in this class.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DebuggerStepThrough()> _
Public Class PriceGroup
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    Private pricingTypeField As PricingTypes

    ''' <summary>
    ''' Decimal keeps the exact amount given, including negatives and fractions. What the amount
    ''' means depends on PricingType, which is read elsewhere.
    ''' </summary>
    Private adjustmentAmountField As Decimal

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property PricingType() As PricingTypes
        Get
            Return Me.pricingTypeField
        End Get
        Set(ByVal value As PricingTypes)
            Me.pricingTypeField = value
        End Set
    End Property

    Public Property AdjustmentAmount() As Decimal
        Get
            Return Me.adjustmentAmountField
        End Get
        Set(ByVal value As Decimal)
            Me.adjustmentAmountField = value
        End Set
    End Property

End Class

''' <summary>
''' Records a drop-ship request for one order, identified by OrderBvin, together with when it was
''' asked for and whether it has been handled.
''' </summary>
<System.Serializable(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DebuggerStepThrough()> _
Public Class DropShipNotification
    Inherits BusinessEntityBase

#Region " Private Members "

    Private orderBvinField As String

    ''' <summary>
    ''' Equals DateTime.MinValue until set. XmlSerializer writes it as xs:dateTime with an offset
    ''' for Local values, Z for Utc and no zone for Unspecified, so the Kind chosen by the caller
    ''' shapes what is written.
    ''' </summary>
    Private timeOfRequestField As DateTime

    ''' <summary>
    ''' Starts False, and only a caller ever changes it. The class never marks itself processed.
    ''' </summary>
    Private processedField As Boolean

#End Region

    Public Sub New()
    End Sub

    Public Property OrderBvin() As String
        Get
            Return Me.orderBvinField
        End Get
        Set(ByVal value As String)
            Me.orderBvinField = value
        End Set
    End Property

    Public Property TimeOfRequest() As DateTime
        Get
            Return Me.timeOfRequestField
        End Get
        Set(ByVal value As DateTime)
            Me.timeOfRequestField = value
        End Set
    End Property

    Public Property Processed() As Boolean
        Get
            Return Me.processedField
        End Get
        Set(ByVal value As Boolean)
            Me.processedField = value
        End Set
    End Property

End Class

''' <summary>
''' Defines one question as a name, a ContactUsQuestionType, a list of ContactUsQuestionOption
''' choices and a position. Nothing checks that the options suit the question type, and an empty
''' Values array is accepted.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class ContactUsQuestion
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    Private typeField As ContactUsQuestionType

    Private valuesField() As ContactUsQuestionOption

    Private orderField As Integer

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Bracket escape for a keyword-like name. It is seen outside as Type.
    ''' </summary>
    Public Property [Type]() As ContactUsQuestionType
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As ContactUsQuestionType)
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned by reference. The Order field does not sort these options, which keep
    ''' the order they had in the assigned array.
    ''' </summary>
    Public Property Values() As ContactUsQuestionOption()
        Get
            Return Me.valuesField
        End Get
        Set(ByVal value As ContactUsQuestionOption())
            Me.valuesField = value
        End Set
    End Property

    Public Property [Order]() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

End Class

''' <summary>
''' Wraps one string so that each choice in a Values array serializes as its own element with a
''' Value child.
''' </summary>
<System.Serializable(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class ContactUsQuestionOption
    Inherits BusinessEntityBase

#Region " Private Members "

    Private valueField As String

#End Region

    Public Sub New()
    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so inside the setter value is the parameter, which shadows
    ''' this property. Me.valueField is the only way the field is written.
    ''' </summary>
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            Me.valueField = value
        End Set
    End Property

End Class

''' <summary>
''' Carries an affiliate ID and the referring URL as plain strings. Neither is checked, parsed or
''' required.
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class AffiliateReferral
    Inherits BusinessEntityBase

#Region " Private Members "

    Private affiliateIdField As String

    Private referrerUrlField As String

#End Region

    Public Sub New()
    End Sub

    Public Property AffiliateId() As String
        Get
            Return Me.affiliateIdField
        End Get
        Set(ByVal value As String)
            Me.affiliateIdField = value
        End Set
    End Property

    Public Property ReferrerUrl() As String
        Get
            Return Me.referrerUrlField
        End Get
        Set(ByVal value As String)
            Me.referrerUrlField = value
        End Set
    End Property

End Class

''' <summary>
''' Same shape as ContactUsQuestion and UserQuestion, but it has its own enum and option type. An
''' array of one option type cannot be assigned to another question's Values.
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378")> _
Public Class AffiliateQuestion
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    Private typeField As AffiliateQuestionType

    Private valuesField() As AffiliateQuestionOption

    Private orderField As Integer

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property [Type]() As AffiliateQuestionType
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As AffiliateQuestionType)
            Me.typeField = value
        End Set
    End Property

    Public Property Values() As AffiliateQuestionOption()
        Get
            Return Me.valuesField
        End Get
        Set(ByVal value As AffiliateQuestionOption())
            Me.valuesField = value
        End Set
    End Property

    Public Property [Order]() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

End Class

''' <summary>
''' A single answer choice for an affiliate question, holding only its text.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DebuggerStepThrough(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code")> _
Public Class AffiliateQuestionOption
    Inherits BusinessEntityBase

#Region " Private Members "

    Private valueField As String

#End Region

    Public Sub New()
    End Sub

    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            Me.valueField = value
        End Set
    End Property

End Class

''' <summary>
''' A named order status with a SystemCode flag and a SortOrder. Neither the flag nor the sort
''' position is enforced or used within this class.
''' </summary>
<System.Serializable(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DesignerCategory("code"), _
 DebuggerStepThrough()> _
Public Class OrderStatusCode
    Inherits BusinessEntityBase

#Region " Private Members "

    Private statusNameField As String

    Private systemCodeField As Boolean

    Private sortOrderField As Integer

#End Region

    Public Sub New()
    End Sub

    Public Property StatusName() As String
        Get
            Return Me.statusNameField
        End Get
        Set(ByVal value As String)
            Me.statusNameField = value
        End Set
    End Property

    Public Property SystemCode() As Boolean
        Get
            Return Me.systemCodeField
        End Get
        Set(ByVal value As Boolean)
            Me.systemCodeField = value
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
''' Holds a gift certificate's code, issue date and balances. OriginalAmount and CurrentAmount are
''' independent: with OriginalAmount 50, spending 20 changes nothing here, and CurrentAmount stays
''' 50 until the caller sets 30. IsValid is not derived from CurrentAmount or DateIssued, so a
''' certificate with CurrentAmount 0 still reports whatever IsValid holds.
''' </summary>
<System.Serializable(), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code")> _
Public Class GiftCertificate
    Inherits BusinessEntityBase

#Region " Private Members "

    Private lineItemIdField As String

    Private certificateCodeField As String

    Private dateIssuedField As DateTime

    Private originalAmountField As Decimal

    Private currentAmountField As Decimal

    Private isValidField As Boolean

    ''' <summary>
    ''' AssociatedProductId and AssociatedProduct are stored separately. Setting one never updates
    ''' the other, so they agree only if the caller sets both.
    ''' </summary>
    Private associatedProductIdField As String

    Private associatedProductField As Product

#End Region

    Public Sub New()
    End Sub

    Public Property LineItemId() As String
        Get
            Return Me.lineItemIdField
        End Get
        Set(ByVal value As String)
            Me.lineItemIdField = value
        End Set
    End Property

    Public Property CertificateCode() As String
        Get
            Return Me.certificateCodeField
        End Get
        Set(ByVal value As String)
            Me.certificateCodeField = value
        End Set
    End Property

    Public Property DateIssued() As DateTime
        Get
            Return Me.dateIssuedField
        End Get
        Set(ByVal value As DateTime)
            Me.dateIssuedField = value
        End Set
    End Property

    Public Property OriginalAmount() As Decimal
        Get
            Return Me.originalAmountField
        End Get
        Set(ByVal value As Decimal)
            Me.originalAmountField = value
        End Set
    End Property

    Public Property CurrentAmount() As Decimal
        Get
            Return Me.currentAmountField
        End Get
        Set(ByVal value As Decimal)
            Me.currentAmountField = value
        End Set
    End Property

    Public Property IsValid() As Boolean
        Get
            Return Me.isValidField
        End Get
        Set(ByVal value As Boolean)
            Me.isValidField = value
        End Set
    End Property

    Public Property AssociatedProductId() As String
        Get
            Return Me.associatedProductIdField
        End Get
        Set(ByVal value As String)
            Me.associatedProductIdField = value
        End Set
    End Property

    Public Property AssociatedProduct() As Product
        Get
            Return Me.associatedProductField
        End Get
        Set(ByVal value As Product)
            Me.associatedProductField = value
        End Set
    End Property

End Class

''' <summary>
''' Records a search phrase and the shopper who ran it. QueryPhrase is kept verbatim, with no
''' trimming or case change.
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class SearchQuery
    Inherits BusinessEntityBase

#Region " Private Members "

    Private queryPhraseField As String

    Private shopperIDField As String

#End Region

    Public Sub New()
    End Sub

    Public Property QueryPhrase() As String
        Get
            Return Me.queryPhraseField
        End Get
        Set(ByVal value As String)
            Me.queryPhraseField = value
        End Set
    End Property

    Public Property ShopperID() As String
        Get
            Return Me.shopperIDField
        End Get
        Set(ByVal value As String)
            Me.shopperIDField = value
        End Set
    End Property

End Class

''' <summary>
''' A question definition with the same layout as the contact and affiliate questions. Order gives
''' its position and Values lists UserQuestionOption choices, neither of which is validated here.
''' </summary>
<System.Serializable(), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DebuggerStepThrough()> _
Public Class UserQuestion
    Inherits BusinessEntityBase

#Region " Private Members "

    Private nameField As String

    Private typeField As UserQuestionType

    Private valuesField() As UserQuestionOption

    Private orderField As Integer

#End Region

    Public Sub New()
    End Sub

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property [Type]() As UserQuestionType
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As UserQuestionType)
            Me.typeField = value
        End Set
    End Property

    Public Property Values() As UserQuestionOption()
        Get
            Return Me.valuesField
        End Get
        Set(ByVal value As UserQuestionOption())
            Me.valuesField = value
        End Set
    End Property

    Public Property [Order]() As Integer
        Get
            Return Me.orderField
        End Get
        Set(ByVal value As Integer)
            Me.orderField = value
        End Set
    End Property

End Class

''' <summary>
''' A single answer choice for a user question. Its Value setter follows the same shadowing rule as
''' the other option types.
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough(), _
 GeneratedCode("System.Xml", "2.0.50727.1378"), _
 DesignerCategory("code"), _
 XmlType(Namespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")> _
Public Class UserQuestionOption
    Inherits BusinessEntityBase

#Region " Private Members "

    Private valueField As String

#End Region

    Public Sub New()
    End Sub

    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            Me.valueField = value
        End Set
    End Property

End Class
