' Defines records sent to and from a remote web service, and the argument objects handed to
' handlers when that service's asynchronous calls finish. Sale, ComponentSettingListItem and
' FraudRule store each property in a private field with no checks, inherit shared members from
' BusinessEntityBase, and are marked so XmlSerializer writes them in the service's schema
' namespace. Each CompletedEventArgs class receives an Object array plus the error, cancel flag
' and caller state; its Result property converts slot 0 and its token property converts slot 1 to
' their declared types. Both accessors call RaiseExceptionIfNecessary first, so a failed or
' cancelled call throws when read instead of yielding stale or default data.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Holds one sale: a name and description, its SaleTypes and DiscountTypes kinds, an Amount, a
''' StartDate to EndDate span and a below-cost flag. XmlSerializer writes each public read/write
''' property as an element, and DebuggerStepThrough makes the debugger step over these accessors. No
''' setter validates, so rules such as EndDate following StartDate or Amount being non-negative must
''' be enforced by the code that fills or consumes the record.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class Sale
    Inherits BusinessEntityBase
    
    Private nameField As String
    
    Private saleTypeField As SaleTypes
    
    Private discountTypeField As DiscountTypes
    
    ''' <summary>
    ''' Defaults to False when never set or when the element is absent from incoming XML.
    ''' </summary>
    Private allowSaleBelowCostField As Boolean
    
    ''' <summary>
    ''' Decimal keeps the figure exact in base ten and starts at 0. The class stores it as given;
    ''' how DiscountType changes its meaning is decided by the code that applies the sale.
    ''' </summary>
    Private amountField As Decimal
    
    ''' <summary>
    ''' An unset Date holds Date.MinValue, and XmlSerializer still writes it as a real date, so a
    ''' missing start cannot be told apart from that minimum value.
    ''' </summary>
    Private startDateField As Date
    
    ''' <summary>
    ''' Like StartDate, an unset end holds Date.MinValue, which falls before any StartDate; a range
    ''' check that skips unset dates would treat such a sale as already ended.
    ''' </summary>
    Private endDateField As Date
    
    Private descriptionField As String
    
    ''' <summary>
    ''' A Nothing name is stored as is, and XmlSerializer then leaves out the element instead of
    ''' writing an empty one.
    ''' </summary>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property SaleType() As SaleTypes
        Get
            Return Me.saleTypeField
        End Get
        Set
            Me.saleTypeField = value
        End Set
    End Property
    
    Public Property DiscountType() As DiscountTypes
        Get
            Return Me.discountTypeField
        End Get
        Set
            Me.discountTypeField = value
        End Set
    End Property
    
    Public Property AllowSaleBelowCost() As Boolean
        Get
            Return Me.allowSaleBelowCostField
        End Get
        Set
            Me.allowSaleBelowCostField = value
        End Set
    End Property
    
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
    
    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set
            Me.startDateField = value
        End Set
    End Property
    
    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set
            Me.endDateField = value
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
End Class

''' <summary>
''' Holds one row of a named settings list for a component: ComponentID, DeveloperId, ComponentType
''' and ComponentSubType identify the owner, ListName picks the list, Setting1 to Setting10 carry
''' the values and SortOrder places the row. Every value is a plain string with no parsing, so
''' callers convert numbers or flags themselves and must agree on what each numbered slot holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class ComponentSettingListItem
    Inherits BusinessEntityBase
    
    Private componentIDField As String
    
    Private developerIdField As String
    
    Private componentTypeField As String
    
    Private componentSubTypeField As String
    
    Private listNameField As String
    
    ''' <summary>
    ''' The ten setting slots are fixed; a row needing more values cannot grow here, and slots never
    ''' set stay Nothing and are omitted from the XML.
    ''' </summary>
    Private setting1Field As String
    
    Private setting2Field As String
    
    Private setting3Field As String
    
    Private setting4Field As String
    
    Private setting5Field As String
    
    Private setting6Field As String
    
    Private setting7Field As String
    
    Private setting8Field As String
    
    Private setting9Field As String
    
    Private setting10Field As String
    
    ''' <summary>
    ''' Defaults to 0, so rows that never set it tie with each other; this class does no sorting,
    ''' which is left to whoever reads the list.
    ''' </summary>
    Private sortOrderField As Integer
    
    Public Property ComponentID() As String
        Get
            Return Me.componentIDField
        End Get
        Set
            Me.componentIDField = value
        End Set
    End Property
    
    Public Property DeveloperId() As String
        Get
            Return Me.developerIdField
        End Get
        Set
            Me.developerIdField = value
        End Set
    End Property
    
    Public Property ComponentType() As String
        Get
            Return Me.componentTypeField
        End Get
        Set
            Me.componentTypeField = value
        End Set
    End Property
    
    Public Property ComponentSubType() As String
        Get
            Return Me.componentSubTypeField
        End Get
        Set
            Me.componentSubTypeField = value
        End Set
    End Property
    
    Public Property ListName() As String
        Get
            Return Me.listNameField
        End Get
        Set
            Me.listNameField = value
        End Set
    End Property
    
    Public Property Setting1() As String
        Get
            Return Me.setting1Field
        End Get
        Set
            Me.setting1Field = value
        End Set
    End Property
    
    Public Property Setting2() As String
        Get
            Return Me.setting2Field
        End Get
        Set
            Me.setting2Field = value
        End Set
    End Property
    
    Public Property Setting3() As String
        Get
            Return Me.setting3Field
        End Get
        Set
            Me.setting3Field = value
        End Set
    End Property
    
    Public Property Setting4() As String
        Get
            Return Me.setting4Field
        End Get
        Set
            Me.setting4Field = value
        End Set
    End Property
    
    Public Property Setting5() As String
        Get
            Return Me.setting5Field
        End Get
        Set
            Me.setting5Field = value
        End Set
    End Property
    
    Public Property Setting6() As String
        Get
            Return Me.setting6Field
        End Get
        Set
            Me.setting6Field = value
        End Set
    End Property
    
    Public Property Setting7() As String
        Get
            Return Me.setting7Field
        End Get
        Set
            Me.setting7Field = value
        End Set
    End Property
    
    Public Property Setting8() As String
        Get
            Return Me.setting8Field
        End Get
        Set
            Me.setting8Field = value
        End Set
    End Property
    
    Public Property Setting9() As String
        Get
            Return Me.setting9Field
        End Get
        Set
            Me.setting9Field = value
        End Set
    End Property
    
    Public Property Setting10() As String
        Get
            Return Me.setting10Field
        End Get
        Set
            Me.setting10Field = value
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
End Class

''' <summary>
''' Pairs a FraudRuleType with a RuleValue string. The value is kept as raw text whatever the type,
''' so turning it into a number or pattern is the job of the code that evaluates rules.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Class FraudRule
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' An enum field; when unset it holds whichever member has the value 0.
    ''' </summary>
    Private ruleTypeField As FraudRuleType
    
    ''' <summary>
    ''' Nothing when unset; XmlSerializer then omits the element, and a reader must cope with a rule
    ''' that has a type but no value.
    ''' </summary>
    Private ruleValueField As String
    
    Public Property RuleType() As FraudRuleType
        Get
            Return Me.ruleTypeField
        End Get
        Set
            Me.ruleTypeField = value
        End Set
    End Property
    
    Public Property RuleValue() As String
        Get
            Return Me.ruleValueField
        End Get
        Set
            Me.ruleValueField = value
        End Set
    End Property
End Class

''' <summary>
''' Passes the outcome of the asynchronous AvailablePayments CollectibleMethods call to its
''' completion handler. The Friend constructor limits creation to code in the same assembly;
''' AsyncCompletedEventArgs keeps the error, cancel flag and the userState given when the call
''' started, which lets one handler tell concurrent calls apart.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Payment_AvailablePayments_CollectibleMethodsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Positional reply values: index 0 feeds Result and index 1 feeds token. The array reference
    ''' is stored directly, so later changes to it by its creator show through both properties.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Hands exception, cancelled and userState to AsyncCompletedEventArgs, which exposes them as
    ''' Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As PaymentMethod()
        Get
            ' Throws a TargetInvocationException wrapping Error when the call failed, or an
            ' InvalidOperationException when it was cancelled, so results is read only after
            ' success.
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot returns Nothing; a slot holding anything but a PaymentMethod array
            ' throws InvalidCastException, and an empty results array throws
            ' IndexOutOfRangeException.
            Return CType(Me.results(0),PaymentMethod())
        End Get
    End Property
    
    ''' <summary>
    ''' Reads slot 1, the AuthenticationToken returned alongside the reply. It is guarded like
    ''' Result, so a handler cannot obtain the token from a failed or cancelled call.
    ''' </summary>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the fraud-check-data HasViolations call: Result is the Boolean answer
''' from slot 0, token the AuthenticationToken from slot 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudCheckData_HasViolationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' CType unboxes the Boolean; if the slot is Nothing, Visual Basic converts it to
            ' False, so a missing answer reads the same as no violations.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the FailureSummary call, whose Result is the summary text from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudCheckData_FailureSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot stays Nothing rather than becoming an empty string, so callers that
            ' measure or join the text should check for it first.
            Return CType(Me.results(0),String)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading token is enough to trigger the failure check even when the summary itself is
            ' never read.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for looking up one FraudRule by bvin; Result casts slot 0 to FraudRule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As FraudRule
        Get
            Me.RaiseExceptionIfNecessary
            ' If the reply carried no rule, the slot is Nothing and Result returns Nothing rather
            ' than throwing, so handlers must test for it before using the rule.
            Return CType(Me.results(0),FraudRule)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for inserting a FraudRule; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot converts to False, which a handler cannot tell from an insert
            ' reported as unsuccessful.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for updating a FraudRule, with the same slot layout as the insert
''' arguments.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only reached after RaiseExceptionIfNecessary passes, so a False here comes from the
            ' reply itself or from an empty slot, not from a transport error.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for deleting a FraudRule; Result is the Boolean reply in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for fetching every FraudRule; Result casts slot 0 to a FraudRule array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As FraudRule()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the stored array itself, so element changes made by one handler are seen by
            ' any other code reading the same arguments; a Nothing slot returns Nothing, not an
            ' empty array.
            Return CType(Me.results(0),FraudRule())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the FraudRule HasViolations call; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Security_FraudRule_HasViolationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot becomes False here, the same as a reported absence of violations.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for finding a ShippingProvider by id; Result casts slot 0 to
''' ShippingProvider.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_AvailableProviders_FindProviderByIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingProvider
        Get
            Me.RaiseExceptionIfNecessary
            ' An unknown id that comes back as Nothing is returned as Nothing; any other type in
            ' the slot throws InvalidCastException.
            Return CType(Me.results(0),ShippingProvider)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for turning package items into XML; Result is the text from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_ItemsToXmlCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' The XML string is returned unparsed; checking it is well formed is left to whoever
            ' consumes it.
            Return CType(Me.results(0),String)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for loading package items from XML; Result is the Boolean reply in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_ItemsFromXmlCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the package Ship call; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_ShipCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only the success flag comes back here; any package data the call changed on the
            ' service side is not carried in results.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for finding a package's declared value; Result converts slot 0 to Decimal.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_FindDeclaredValueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Decimal
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot converts to 0, so a missing value and a declared value of zero look
            ' alike; a numeric slot of another type is converted by Visual Basic's rules rather
            ' than failing.
            Return CType(Me.results(0),Decimal)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for finding one Package by bvin; Result casts slot 0 to Package and returns
''' Nothing when the slot is empty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Package
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Package)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for finding the packages of one order; Result casts slot 0 to a Package
''' array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_FindByOrderIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Package()
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot returns Nothing, so handlers should test for it as well as for a
            ' zero-length array before looping.
            Return CType(Me.results(0),Package())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for inserting a Package; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for updating a Package; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for deleting a Package; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_Package_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' As with the other Boolean replies, an empty slot reads as False after the error and
            ' cancel checks pass.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the ShippingGroup GenerateDimensions call; Result is the Boolean from
''' slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingGroup_GenerateDimensionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only the success flag is returned; the computed dimensions themselves are not in
            ' results.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for cloning a ShippingGroup; Result casts slot 0 to the ShippingGroup
''' returned in the reply.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingGroup_CloneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingGroup
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the object held in the slot, so each read yields the same instance rather
            ' than a fresh one.
            Return CType(Me.results(0),ShippingGroup)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the ShippingMethod GetRates call; Result casts slot 0 to a ShippingRate
''' array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_GetRatesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingRate()
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot returns Nothing rather than an empty array, so code that lists the
            ' rates should guard against both.
            Return CType(Me.results(0),ShippingRate())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for the GetRates_ForGroups call; Result is a ShippingRate array in slot 0
''' with the same null handling as GetRates.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_GetRates_ForGroupsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingRate()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),ShippingRate())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for finding one ShippingMethod by bvin; Result casts slot 0 to
''' ShippingMethod.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingMethod
        Get
            Me.RaiseExceptionIfNecessary
            ' An empty slot yields Nothing, and a slot of another type throws
            ' InvalidCastException.
            Return CType(Me.results(0),ShippingMethod)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for inserting a ShippingMethod; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for updating a ShippingMethod; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for deleting a ShippingMethod; Result is the Boolean from slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion arguments for fetching every ShippingMethod; Result casts slot 0 to a ShippingMethod
''' array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Shipping_ShippingMethod_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ShippingMethod()
        Get
            Me.RaiseExceptionIfNecessary
            ' Hands back the stored array, not a copy, so sorting or editing it in place changes
            ' what later readers of these arguments see.
            Return CType(Me.results(0),ShippingMethod())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Reads slot 1; like every token property here it throws rather than returning a token
            ' from a failed or cancelled call.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class
