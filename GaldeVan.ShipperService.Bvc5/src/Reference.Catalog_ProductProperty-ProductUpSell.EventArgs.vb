' Carries the outcome of asynchronous web service calls for product properties, property choices,
' reviews, product types and up-sells to the handlers of their completion events. Each class
' derives from AsyncCompletedEventArgs, which keeps the error, the cancellation flag and the
' caller's state. The call's return values arrive as an object array through a Friend constructor.
' Result casts element 0 to the operation's return type, and token casts element 1 to
' AuthenticationToken. Both properties first call RaiseExceptionIfNecessary, so a handler should
' check Error or Cancelled before reading them, or be ready to catch what they throw.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' DesignerCategory "code" makes the designer open this class as plain code, and
''' DebuggerStepThrough makes the debugger step over its members. These args report the Boolean
''' outcome of deleting a product property.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductProperty_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Return values of the call, in order: element 0 is the operation's return value and element 1
    ''' is the token. The class never checks the length of this array or the types it holds.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in the same assembly can create these args. The exception, cancelled
    ''' and userState arguments become the base class's Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference itself, not a copy, so later writes into the caller's array
        ' show through Result and token.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws TargetInvocationException wrapping Error when the call failed, or
            ' InvalidOperationException when it was cancelled. No cast of the array runs for
            ' either outcome.
            Me.RaiseExceptionIfNecessary
            ' CType from Object to Boolean follows Visual Basic conversion rules. Nothing gives
            ' False, and a boxed non-Boolean such as Integer 1 becomes True instead of throwing.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Each property guards itself, so reading token alone after a failure throws just as
            ' Result would.
            Me.RaiseExceptionIfNecessary
            ' Needs at least two elements. With a one-element array, Result still works but this
            ' line throws IndexOutOfRangeException. Nothing at element 1 is returned as Nothing.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductProperty_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a ProductProperty array and element 1 the token.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor records failure, cancellation and state before the results are kept,
    ''' the same as every constructor in this file.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductProperty()
        Get
            ' Runs before the cast, because a failed or cancelled call makes no promise about what
            ' the array holds.
            Me.RaiseExceptionIfNecessary
            ' An array cast is a reference conversion, so every read returns the same array
            ' object. A handler that changes its elements changes what later handlers see. Nothing
            ' passes through as Nothing, so callers must handle that case apart from an empty
            ' array.
            Return CType(Me.results(0),ProductProperty())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' The guard runs on every access, not once, so each read after a failure throws again.
            Me.RaiseExceptionIfNecessary
            ' Casting to AuthenticationToken passes Nothing through and throws
            ' InvalidCastException for any other type.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_MoveUpCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 carries the Boolean answer for moving a property choice up, and element 1 carries
    ''' the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Cancellation is checked here too. A call cancelled after its reply arrived still
            ' throws InvalidOperationException rather than exposing the reply.
            Me.RaiseExceptionIfNecessary
            ' Because Nothing converts to False, a missing result reads the same as a service
            ' answer of False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Element 1 is read independently of element 0, so a token can be read even when no
            ' Boolean was returned, as long as the call neither failed nor was cancelled.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_MoveDownCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same two-slot layout as the move-up args: the Boolean answer at 0 and the token at 1.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Nothing is validated here. A null or short array only fails later, when Result or token
    ''' indexes into it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Must precede the index, because on failure the exception is wanted rather than a
            ' NullReferenceException from a missing array.
            Me.RaiseExceptionIfNecessary
            ' The value is converted anew on every read and never cached, so repeated reads cost a
            ' conversion each time.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' A non-token object in element 1 makes this cast throw InvalidCastException, even
            ' when Result reads fine.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the outcome of inserting a property choice: the Boolean at 0 and the token at 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Assignment only, so the args share ownership of the array with whoever built it.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' With Error set, this throws TargetInvocationException, and the original exception is
            ' available as its InnerException.
            Me.RaiseExceptionIfNecessary
            ' A boxed String such as "True" would also convert here under Visual Basic rules,
            ' while text that is not a Boolean literal or number throws InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token slot sits at the same index in every class here, so shared handling code
            ' can rely on position 1.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The update outcome for a property choice is stored in the same two-element form.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The userState passed here comes back unchanged as UserState and lets a handler tell
    ''' overlapping calls apart.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' The guard does not depend on results, so it throws even when the array was filled
            ' before the failure was recorded.
            Me.RaiseExceptionIfNecessary
            ' Only element 0 decides the answer. Any elements beyond index 1 are ignored.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading token is independent of reading Result, and either may be read first.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is the Boolean outcome of deleting a choice, and element 1 is the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The base class already holds the error and flags by this point, so the array is the only
        ' state this class adds.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Cancelled is tested along with Error, so a cancelled delete never reports a Boolean.
            Me.RaiseExceptionIfNecessary
            ' Example: if element 0 holds boxed True, Result returns True. If it holds Nothing,
            ' Result returns False without an exception.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing at this position is returned as Nothing rather than raising an error.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the choices for one property as a ProductPropertyChoice array, and element 1
    ''' holds the token.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Same parameters and order as every other constructor here, so one completion routine can
    ''' build any of these classes.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductPropertyChoice()
        Get
            ' Throws before the array is touched, so an empty choice list is never confused with a
            ' failed call.
            Me.RaiseExceptionIfNecessary
            ' Returns the stored array object itself. Nothing means no array was returned, while
            ' an array of length zero means none were found.
            Return CType(Me.results(0),ProductPropertyChoice())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token is cast separately, and a wrong type here does not affect the list already
            ' read through Result.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a single ProductReview and element 1 the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The reference is kept as given, so the review object is shared, not copied.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductReview
        Get
            ' On failure this throws before the cast, so Result never yields a half-formed review.
            Me.RaiseExceptionIfNecessary
            ' A cast to a single class passes Nothing through unchanged. A lookup that returned no
            ' review therefore shows up as Nothing, not as an exception.
            Return CType(Me.results(0),ProductReview)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' An element that is not an AuthenticationToken makes this cast throw
            ' InvalidCastException.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_FindByProductBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the reviews for one product as a ProductReview array, and element 1 holds
    ''' the token.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The constructor cannot fail on its own, because it only forwards to the base class and
    ''' assigns the field.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductReview()
        Get
            ' The guard repeats on each read, so reading Result twice after a failure throws
            ' twice.
            Me.RaiseExceptionIfNecessary
            ' Returns the same array on every read, so sorting it in place in one handler changes
            ' the order for the rest.
            Return CType(Me.results(0),ProductReview())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token slot does not depend on whether the review list is empty or Nothing.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of inserting a review, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' When the call was cancelled, InvalidOperationException comes out here instead of a
            ' result.
            Me.RaiseExceptionIfNecessary
            ' A boxed numeric zero converts to False and any other number to True, by Visual Basic
            ' rules.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' An array with fewer than two elements throws IndexOutOfRangeException here.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The review update outcome uses the usual layout: the Boolean at 0 and the token at 1.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Later edits to the source array are visible through these args, because the array is
        ' kept by reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Keeps a failed update from reading as False, which is what Nothing would convert to.
            Me.RaiseExceptionIfNecessary
            ' Indexing a results field that is Nothing would throw NullReferenceException at this
            ' line.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast to AuthenticationToken leaves a Nothing element as Nothing.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of deleting a review, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Error takes priority: when it is set, TargetInvocationException is thrown and
            ' element 0 is never read.
            Me.RaiseExceptionIfNecessary
            ' An element that holds a non-convertible object, such as a ProductReview, throws
            ' InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Same position and cast as the other token properties, so this one behaves
            ' identically for bad or missing data.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_UpdateKarmaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of the karma update, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Only the reference is stored, and no element is examined until a property is read.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Must come first, because reading element 0 of a failed call could report a stale or
            ' missing value as success.
            Me.RaiseExceptionIfNecessary
            ' A missing value converts to False, so False alone does not show whether the service
            ' answered.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Can be read on its own once the call has succeeded.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductReview_GetNotApprovedCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the unapproved reviews as a ProductReview array, and element 1 holds the
    ''' token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' All three base values are set before this assignment, so the args are complete when the
        ' constructor returns.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductReview()
        Get
            ' Failure and cancellation stop the read here, before any array is returned.
            Me.RaiseExceptionIfNecessary
            ' A reference cast does not convert elements. An array of any other element type
            ' throws InvalidCastException rather than being converted.
            Return CType(Me.results(0),ProductReview())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token does not depend on the review list and is read by the same rules as
            ' everywhere else here.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindNameForTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a String name, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The String result is boxed in an Object array like every other result type in this file.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' The guard applies to String results too, so a failed lookup throws instead of
            ' returning Nothing.
            Me.RaiseExceptionIfNecessary
            ' CType to String converts a boxed non-String value by Visual Basic rules, so Integer
            ' 5 becomes "5". Nothing stays Nothing, which differs from an empty string.
            Return CType(Me.results(0),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token is cast the same way as for every other result type.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_HasProductsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a Boolean answer about whether a type has products, and element 1 holds the
    ''' token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Needed before a yes/no answer is trusted, since a failed call would otherwise read
            ' as False from a missing value.
            Me.RaiseExceptionIfNecessary
            ' Example: boxed False gives False and boxed True gives True, while Nothing also gives
            ' False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Position 1 is fixed, so a reply that puts the token elsewhere would be cast wrongly
            ' or throw here.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_MovePropertyUpCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of moving a property up within a type, and element 1
    ''' holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Cancellation raises InvalidOperationException here, so a cancelled move never shows
            ' a result.
            Me.RaiseExceptionIfNecessary
            ' Each read reconverts element 0, so a change to the shared array between reads
            ' changes the answer.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading the token throws under the same conditions as Result.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_MovePropertyDownCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The move-down outcome is stored in the same two-slot array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws before element 0 is read, whether or not the array was filled.
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to False here.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Requires element 1 to exist.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of inserting a product type, and element 1 holds the
    ''' token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Error is wrapped in TargetInvocationException, so handlers catching the original
            ' type must look at InnerException.
            Me.RaiseExceptionIfNecessary
            ' The converted Boolean is what the handler sees, whatever boxed form element 0 held.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The product type update outcome uses the same two-element layout.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Checked before the cast, like every property in this file.
            Me.RaiseExceptionIfNecessary
            ' Any element beyond index 0 does not affect this Boolean.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of deleting a type, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' A cancelled delete throws here, so callers must not read a cancelled result as
            ' False.
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to False, and a wrong-typed object throws InvalidCastException.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a single ProductType and element 1 the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductType
        Get
            ' Runs before the lookup value is exposed.
            Me.RaiseExceptionIfNecessary
            ' Nothing passes through, so a type that was not found has to be detected with a null
            ' check.
            Return CType(Me.results(0),ProductType)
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindAvailablePropertiesForTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the properties available for a type as a ProductProperty array, and element
    ''' 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductProperty()
        Get
            ' Without this guard, a failed call would surface only as a cast or index error.
            Me.RaiseExceptionIfNecessary
            ' Shares its cast and its aliasing behaviour with the other ProductProperty array
            ' results.
            Return CType(Me.results(0),ProductProperty())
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindPropertiesForTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the properties already on a type as a ProductProperty array, and element 1
    ''' holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductProperty()
        Get
            ' Same guard as the available-properties args, so either list may be read only after a
            ' clean completion.
            Me.RaiseExceptionIfNecessary
            ' Returns the stored array, and edits by one handler are seen by the next.
            Return CType(Me.results(0),ProductProperty())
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds every product type as a ProductType array, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductType()
        Get
            ' The guard runs before the list is returned.
            Me.RaiseExceptionIfNecessary
            ' Nothing and an empty array are distinct results, and both reach the caller
            ' unchanged.
            Return CType(Me.results(0),ProductType())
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_AddPropertyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of adding a property to a type, and element 1 holds the
    ''' token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for failure or cancellation before the Boolean is read.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_RemovePropertyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The remove-property outcome is stored in the same two-slot array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Guards the read the same way as the add-property args.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_UpdatePropertySortOrderCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of the sort order update, and element 1 holds the token.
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
            ' Nothing converts to False, so a missing reply looks like a refused update.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductType_FindCountOfProductsByTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds an Integer count and element 1 the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' Keeps a failed count from reading as 0, which is what Nothing would convert to.
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to 0, so a missing count and a count of zero look alike. A boxed
            ' Double 2.5 rounds to 2, and a boxed Long above Integer.MaxValue, such as 3000000000,
            ' throws OverflowException.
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductUpSell_GetUpSellProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds a single up-sell Product and element 1 the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Product
        Get
            ' Runs before the cast, so a failed call never returns a Product.
            Me.RaiseExceptionIfNecessary
            ' Nothing passes through, so a handler must null-check before using the product.
            Return CType(Me.results(0),Product)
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductUpSell_FindByProductBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the up-sell entries for one product as a ProductUpSell array, and element 1
    ''' holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductUpSell()
        Get
            ' The guard runs before the array is handed out.
            Me.RaiseExceptionIfNecessary
            ' Returns the shared array object, and Nothing is passed through unchanged.
            Return CType(Me.results(0),ProductUpSell())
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
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Catalog_ProductUpSell_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 holds the Boolean outcome of inserting an up-sell, and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The array is kept by reference like every other results field here.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for failure or cancellation before any result is read.
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to False, and a non-convertible object throws InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Needs a second element, and Nothing there is returned as Nothing.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class
