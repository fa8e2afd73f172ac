' Carries the outcome of each asynchronous catalog and product web-service call to the handler
' that receives its completion event. Every class passes the error, cancellation flag and user
' state to its AsyncCompletedEventArgs base, and keeps the raw object array given to its Friend
' constructor. Typed read-only properties read fixed slots of that array. Slot 0 holds the call's
' return value and slot 1 an AuthenticationToken. Where a rowCount property exists, slot 2 holds a
' row count. Each getter first calls RaiseExceptionIfNecessary, so no value can be read from a
' failed or cancelled call, and nothing checks the array's length or slot types, leaving that to
' whoever builds it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Result casts slot 0 to Product, so a Nothing in that slot comes back as Nothing and an object of
''' any other type raises InvalidCastException at read time, not at construction; handlers should
''' test Result for Nothing before using it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByBvin_WithCacheAndCloneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The getters expect values in this order: index 0 is the result and index 1 is the token.
    ''' Only the array reference is kept, not a copy, so any later change to the same array by its
    ''' creator shows up in every getter.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The constructor is Friend, so only code in the same assembly can build these arguments. The
    ''' results array must already hold at least two elements, since the getters index 0 and 1
    ''' without a length check; a shorter array throws IndexOutOfRangeException and a Nothing array
    ''' throws NullReferenceException, but only on the first property read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base constructor runs first and records Error, Cancelled and UserState, which
        ' RaiseExceptionIfNecessary later inspects on every property read.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product
        Get
            ' If Error is set, this throws TargetInvocationException with Error as its inner
            ' exception. Otherwise, if Cancelled is true, it throws InvalidOperationException.
            ' Only a completed call reaches the cast below, and Error wins when both are set.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product)
        End Get
    End Property
    
    ''' <summary>
    ''' The token getter has the same guard, so even if slot 1 holds a token from a failed call, it
    ''' cannot be read once Error is set or Cancelled is true.
    ''' </summary>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Result is a Boolean. CType from Object follows Visual Basic conversion rules rather than a
''' strict cast: Nothing in slot 0 reads as False, a number such as 1 reads as True, and a string
''' that is neither a Boolean word nor a number throws InvalidCastException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_InsertCompletedEventArgs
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
    
    ''' <summary>
    ''' The token is read from slot 1 independently of slot 0, so a False result does not stop a
    ''' token from being returned.
    ''' </summary>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' This class has the same two-slot layout as the insert arguments. The getters re-read the stored
''' array on every access and cache nothing, so each read repeats the error check and the
''' conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' Handlers that check Error or Cancelled before touching Result avoid the exception
            ' raised on this path, since reading Result after a failure always throws rather than
            ' returning a default.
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
''' A False Result only means slot 0 converted to False. Because Nothing also converts to False, a
''' missing value and a real False cannot be told apart through this property.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' Only a completed, uncancelled call gets past this check to the Boolean conversion.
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
''' The constructor also accepts an array longer than two elements, since only indexes 0 and 1 are
''' ever read and any extra elements are ignored.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_DeleteAllCompletedEventArgs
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
''' Result casts slot 0 to an array of Product. The cast neither copies nor filters, so the handler
''' gets the very array stored in results. An empty array of length 0 passes through unchanged, and
''' Nothing stays Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' An array of another element type, or a single Product rather than an array, throws
            ' InvalidCastException here.
            Return CType(Me.results(0),Product())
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
''' This class has a three-slot layout. The array must hold at least three elements, because
''' rowCount indexes 2. With only two elements, Result and token still work and only rowCount throws
''' IndexOutOfRangeException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindAll_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' This getter reads only the page held in slot 0; the total count comes separately
            ' from rowCount.
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    ''' <summary>
    ''' rowCount is not derived from Result's length. Nothing here ties the two together, so a slot
    ''' 2 value of 250 next to a 25-element array is returned exactly as stored.
    ''' </summary>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 2 goes through Visual Basic Integer conversion. Nothing gives 0, a Double such
            ' as 2.5 rounds to even and gives 2 while 3.5 gives 4, and a value outside Integer
            ' range throws OverflowException.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

''' <summary>
''' Result is an Integer read from slot 0, so Integer conversion rules apply: Nothing reads as 0,
''' which looks the same as a real count of zero.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindCountByCategoryIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' A numeric string in slot 0, such as "12", converts to 12, while a non-numeric string
            ' throws InvalidCastException.
            Return CType(Me.results(0),Integer)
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
''' This class has a Product array plus a row count, with the same three-slot layout and length
''' requirement as the paged FindAll arguments.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByCategoryIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' Result can be an empty array while rowCount is nonzero, or the reverse; each
            ' property reports only its own slot.
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    ''' <summary>
    ''' The guard runs again here, so reading rowCount after reading Result still throws if the call
    ''' failed; there is no one-time check.
    ''' </summary>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

''' <summary>
''' This class has a Product array and a token in two slots, with no count; a third array element,
''' if present, is never read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByCartCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' The returned array is the stored instance, so changes a handler makes to its
            ' elements are seen by any later reader of the same arguments.
            Return CType(Me.results(0),Product())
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
''' This class has the same layout and cast as the cart lookup arguments: slot 0 is a Product array
''' and slot 1 is the token.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByOrderCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot 0 gives Nothing, not an empty array, so callers that loop over Result
            ' need a Nothing check.
            Return CType(Me.results(0),Product())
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
''' This class has a three-slot paged layout. The array needs at least three elements, or rowCount
''' fails with IndexOutOfRangeException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' The count in slot 2 is converted independently of Result, so a page and a count from
            ' different states are returned as given.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

''' <summary>
''' This class is the unpaged counterpart of the class above. It has no rowCount property, so an
''' array with a third element is accepted but that element is never read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByCriteriaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast checks only the array's type, not its contents, so an array holding Nothing
            ' elements is returned as is.
            Return CType(Me.results(0),Product())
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
''' Result is a single Product read from slot 0. Nothing in the slot yields Nothing, and an array of
''' products in the slot throws InvalidCastException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindBySkuCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product
        Get
            Me.RaiseExceptionIfNecessary
            ' This getter returns the stored object itself, so any change to it is visible to
            ' other readers of these arguments.
            Return CType(Me.results(0),Product)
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
''' This class has a Product array and a token in the two-slot layout; the getters apply no
''' filtering or length check to the array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByChoiceIdLightCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product())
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
''' This class shares its layout with the previous arguments class. Both read a Product array from
''' slot 0 and have no row count.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByChoiceIdFullCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot 0 comes back as Nothing rather than an empty array.
            Return CType(Me.results(0),Product())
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
''' Result casts slot 0 to System.Data.DataTable. A DataSet or any other type throws
''' InvalidCastException. The table returned is the stored instance, so rows one handler adds or
''' removes are visible to any other reader of the same arguments.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindTotalProductsOrderedCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataTable
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast does not inspect columns or rows, so an empty table with zero rows passes
            ' through unchanged.
            Return CType(Me.results(0),System.Data.DataTable)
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
''' Result is a Boolean read from slot 0 under Visual Basic conversion rules, with Nothing reading
''' as False.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_SetPropertyValueCompletedEventArgs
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
''' This class uses the same Boolean-plus-token layout. The token in slot 1 is returned whatever the
''' Boolean in slot 0 says.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_ClearPropertyValuesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A number in slot 0 converts by value, so 0 gives False and any nonzero number such
            ' as -1 or 5 gives True.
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
''' Result is a String. CType from Object uses Visual Basic conversion, so Nothing stays Nothing and
''' a non-string value is converted; for example, an Integer 42 becomes "42" rather than throwing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_GetPropertyValueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Handlers should test for Nothing before calling string members on Result, because
            ' Nothing in slot 0 is returned unchanged.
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
''' This class has a Product array and a token; the getters never look inside the array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindByAssociatedFileCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product())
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
''' This class has the same two-slot Product array layout. A single Product in slot 0 instead of an
''' array throws InvalidCastException on read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_FindChildrenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' The guard and cast run on every read, so repeated reads of Result do the same work
            ' and throw the same way after a failure.
            Return CType(Me.results(0),Product())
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
''' Result is a Boolean in slot 0. Nothing converts to False, so a missing reply reads the same as a
''' real False.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_IsSkuUniqueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only when neither Error nor Cancelled is set does the conversion run.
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
''' This class has the Boolean-plus-token layout; the constructor must still supply both slots even
''' if a handler reads only Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_CommitCompletedEventArgs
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
''' This class has the same two-slot Boolean layout. Reading token before Result makes no
''' difference, because each getter performs its own guard.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_MarkAsDeletedCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A string in slot 0 such as "True" or "False" converts to the matching Boolean under
            ' Visual Basic rules.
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
''' This class has a Boolean result and a token. An array with fewer than two elements makes token
''' throw IndexOutOfRangeException even when Result reads fine.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_InternalProduct_UpdateSkuForVariantCompletedEventArgs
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
''' This class has a Boolean result in slot 0 under Visual Basic conversion, with Nothing giving
''' False, and a token in slot 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_Equals1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only a completed, uncancelled call reaches this conversion; otherwise the guard
            ' above throws first.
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
''' Result is the Product stored in slot 0, returned as the same object. The cast neither clones nor
''' copies it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_CloneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot 0 yields Nothing, and any non-Product object throws
            ' InvalidCastException.
            Return CType(Me.results(0),Product)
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
''' This class has the same single-Product layout as the previous class. The getter hands back the
''' stored object without copying it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_ShallowCopyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product)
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
''' This class has a Product array and a token with no count, the two-slot counterpart of the paged
''' arguments that follow.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_FindByCriteriaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            ' An empty array with length 0 is returned as is, and Nothing stays Nothing.
            Return CType(Me.results(0),Product())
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
''' This class has a three-slot paged layout like the internal paged criteria arguments. The array
''' must have at least three elements, or rowCount throws IndexOutOfRangeException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_FindByCriteria_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Product()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Product())
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Integer conversion applies here: Nothing gives 0, and a Double such as 7.5 rounds to
            ' even and gives 8.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

''' <summary>
''' Result and rowCount are both Integers, read from slots 0 and 2 with the token between them. Each
''' converts independently, so the two can hold different numbers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_Product_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 reads as 0. A value outside Integer range, such as a Long of
            ' 3000000000, throws OverflowException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' This getter reads the last slot, so the array must have at least three elements for
            ' this property alone; Result and token need only two.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class
