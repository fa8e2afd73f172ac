' Packages the outcome of finished asynchronous operations as event-argument objects, one class
' per operation, each derived from AsyncCompletedEventArgs. Every constructor takes an object
' array together with the error, cancellation flag and user state of a completed call; it passes
' the last three to the base class and keeps the array. The typed properties read fixed slots of
' that array: slot 0 feeds Result, slot 1 feeds token, and a third property, where present, reads
' slot 2. Each property first calls RaiseExceptionIfNecessary, so reading any of them after a
' failed or cancelled call throws instead of returning data, while the base Error, Cancelled and
' UserState properties stay readable for checking first.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' DebuggerStepThrough makes the debugger step over these members instead of into them, and the
''' designer category keeps the class opening in code view; every class below carries the same three
''' attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_DeleteAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the caller's array itself, not a copy, so whoever builds this object fixes the slot
    ''' layout: a value convertible to Boolean at 0 and an AuthenticationToken at 1.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly can construct it; the array's length is not checked
    ''' here, so a short array fails later with IndexOutOfRangeException when a property reads the
    ''' missing slot.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' MyBase.New must be the first statement of a Visual Basic constructor; it stores the
        ' error, cancellation flag and user state that RaiseExceptionIfNecessary inspects on every
        ' property read.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws TargetInvocationException wrapping the stored error when there is one,
            ' otherwise InvalidOperationException when the call was cancelled, and does this
            ' before the array is touched, so a failed call reports its own cause rather than
            ' whatever slot 0 holds.
            Me.RaiseExceptionIfNecessary
            ' With Option Strict Off, CType from Object uses the Visual Basic runtime conversions:
            ' a boxed True gives True, the string "False" gives False, Nothing gives False, and a
            ' string such as "yes" throws InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Each property guards itself, so reading token alone after a failure throws just as
            ' Result does; there is no path to the token of a failed call through this class.
            Me.RaiseExceptionIfNecessary
            ' A reference cast rather than a value conversion: Nothing in slot 1 comes back as
            ' Nothing, and an object of any other type throws InvalidCastException.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_DeleteAllAssociatedProductsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same two-slot layout as the class above: a Boolean-convertible value at 0, an
    ''' AuthenticationToken at 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Nothing is validated on arrival; a Nothing array is accepted here and fails with
        ' NullReferenceException only when a property reads it after a successful call.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' The properties read independent slots and never change the array, so for results =
            ' {True, t} Result gives True and token gives t in whichever order they are read, as
            ' often as they are read.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 here holds a Category array instead of a Boolean, so the constructor's caller must
    ''' place an array of that type, or Nothing, first.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The userState value goes to the base class unchanged and returns through UserState,
        ' which lets a handler match this event to the call that started it when several calls are
        ' in flight.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            ' An array cast, not an element-by-element conversion: the slot must hold an array
            ' whose runtime type is Category() or Nothing, otherwise InvalidCastException; an
            ' empty array comes back empty and is distinct from Nothing.
            Return CType(Me.results(0),Category())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1 carries the token for every class in this set, including those whose Result
            ' is an array.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindChildrenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The array reference is kept as passed, so changes the caller makes to it after
        ' construction are visible through the properties.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the stored array itself, so a handler that changes its elements changes what
            ' every other handler of the same event object sees.
            Return CType(Me.results(0),Category())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindChildren_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots here: Category() at 0, AuthenticationToken at 1 and an Integer at 2; the array
    ''' needs a length of at least 3 for rowCount to be readable.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The constructor does not enforce the three-slot length; an array of two slots still
        ' builds the object and makes only rowCount throw.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Category())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' rowCount reads its own slot and is not computed from Result, so for results = {ten
            ' categories, t, 57} Result.Length is 10 while rowCount is 57; Nothing in slot 2 gives
            ' 0.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindNeighborsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 holds a single CategoryPeerSet object rather than an array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CategoryPeerSet
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 comes back as Nothing without any error, so a successful call can
            ' still yield no object and callers test for it before use.
            Return CType(Me.results(0),CategoryPeerSet)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 holds an Integer value here; slot 1 is again the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' The runtime Integer conversion accepts several inputs: a boxed 42 gives 42, the
            ' string "42" also gives 42, a boxed Double 2.5 gives 2 by banker's rounding, Nothing
            ' gives 0, and a Long above Integer.MaxValue throws OverflowException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Because Nothing in slot 0 reads as 0, a Result of 0 does not by itself show that the
            ' slot was filled.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindMenuCategoriesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Category() at slot 0 and the token at slot 1, the same layout as the other two-slot array
    ''' results.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            ' An array of another element type in slot 0 throws InvalidCastException here, after
            ' the error check has passed.
            Return CType(Me.results(0),Category())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_AddProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Two slots: a Boolean-convertible value at 0 and the token at 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to False, so a False Result cannot tell an explicit False from an
            ' empty slot.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_RemoveProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same Boolean-plus-token layout; nothing here depends on the values held, only on their slot
    ''' positions.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Error is tested before Cancelled, so a call recorded as both failed and cancelled
            ' surfaces as TargetInvocationException, not InvalidOperationException.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_RemoveProductFromAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean-plus-token layout again; the array is the only state this class adds to its base.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' A handler that catches the TargetInvocationException finds the error passed to the
            ' constructor in its InnerException.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token cast runs only after the check above, so a cancelled call never reaches
            ' slot 1.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindByTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Category() at slot 0 and the token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            ' With results = {Nothing, t} this returns Nothing rather than an empty array, so
            ' handlers guard against Nothing before looping over it.
            Return CType(Me.results(0),Category())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_MoveUpCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Two slots, Boolean at 0 and token at 1; the constructor takes the array exactly as given.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed Integer converts too: 0 gives False and any other number gives True, per
            ' Visual Basic rules for Object to Boolean.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_MoveDownCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean-plus-token layout; only slot positions matter to the properties.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' As with every Boolean Result, Nothing in slot 0 gives False rather than an error.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_MoveProductUpCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean at slot 0, token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading Result repeatedly converts the slot each time; no value is cached between
            ' reads.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_MoveProductDownCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same Boolean-plus-token layout as the class above.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A string "True" in slot 0 converts to True, since the runtime conversion parses
            ' Boolean text without regard to case.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindParentsToRootCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots where the third is not a count: Boolean at 0, token at 1 and a Category array at
    ''' 2.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Result here is only the Boolean in slot 0; the categories come from a different
            ' property.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property parents() As Category()
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 2 holds a Category() read as parents, so for results = {True, t, Nothing}
            ' Result is True while parents is Nothing; a two-slot array makes this property alone
            ' throw IndexOutOfRangeException.
            Return CType(Me.results(2),Category())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_ListFullTreeWithIndentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 holds a ListItem array; the token stays at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ListItem()
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast requires an array whose runtime type is ListItem() or Nothing; anything
            ' else throws InvalidCastException.
            Return CType(Me.results(0),ListItem())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindAllProductsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Product() at slot 0 and the token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the stored Product array itself, not a copy, so element changes made by one
            ' reader are seen by every other reader.
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_FindAllProducts_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots: Product() at 0, token at 1 and an Integer at 2.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' The array's length need not match rowCount; each comes from its own slot.
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' For results = {twenty products, t, 340} rowCount gives 340 while Result.Length is
            ' 20; a String "340" in slot 2 would also convert to 340.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_GetRowCount_WithInactiveOptionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots: an Integer at 0, the token at 1 and a second Integer at 2.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 gives 0 and an out-of-range Long throws OverflowException, as with
            ' the other Integer reads.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Result and rowCount are separate Integers from slots 0 and 2; for results = {5, t,
            ' 12} Result is 5 and rowCount is 12, and neither is derived from the other.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_RegenerateDynamicCategories_WithStateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean at slot 0, token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A cancelled call throws InvalidOperationException here before slot 0 is read.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_RegenerateDynamicCategoriesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same Boolean-plus-token layout as the class above.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 gives False, the same as an explicit False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Category_CategoryNameExistsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean at slot 0, token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A value that cannot convert, such as the string "maybe", throws InvalidCastException
            ' from this getter rather than from the constructor.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 holds a single GiftCertificate object; the token stays at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As GiftCertificate
        Get
            Me.RaiseExceptionIfNecessary
            ' A reference cast: Nothing in slot 0 comes back as Nothing without error, so a
            ' successful call can still return no certificate.
            Return CType(Me.results(0),GiftCertificate)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_FindByCertificateCodeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same single-GiftCertificate layout as the class above.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As GiftCertificate
        Get
            Me.RaiseExceptionIfNecessary
            ' An object of another type in slot 0 throws InvalidCastException; only a
            ' GiftCertificate or a type derived from it passes.
            Return CType(Me.results(0),GiftCertificate)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_FindByLineItemCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Slot 0 holds a GiftCertificate array rather than a single object.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As GiftCertificate()
        Get
            Me.RaiseExceptionIfNecessary
            ' An empty array and Nothing both mean no certificates but are different values, so
            ' handlers that loop over the result check for Nothing first.
            Return CType(Me.results(0),GiftCertificate())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' GiftCertificate() at slot 0 and the token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As GiftCertificate()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the stored array itself; sorting or editing it in one handler changes it for
            ' every other reader of this event object.
            Return CType(Me.results(0),GiftCertificate())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_FindAll_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots: GiftCertificate() at 0, token at 1 and an Integer at 2.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As GiftCertificate()
        Get
            Me.RaiseExceptionIfNecessary
            ' The array length and rowCount come from different slots and are not checked against
            ' each other.
            Return CType(Me.results(0),GiftCertificate())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' For results = {25 certificates, t, 112} rowCount gives 112 while Result.Length is
            ' 25; Nothing in slot 2 gives 0.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' An Integer at slot 0 and the token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed Double 3.5 converts to 4 and 2.5 to 2, since Visual Basic rounds halves to
            ' the even integer.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Boolean at slot 0, token at slot 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A failed call throws TargetInvocationException here, so a False Result only ever
            ' comes from a call that completed without a stored error.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_GiftCertificate_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same Boolean-plus-token layout as the class above.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed 0 gives False and a boxed 1 gives True; Nothing also gives False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' As with every token read, Nothing in slot 1 comes back as Nothing, and any other
            ' type throws InvalidCastException.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class
