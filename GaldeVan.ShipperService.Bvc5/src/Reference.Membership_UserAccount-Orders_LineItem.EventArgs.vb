' Carries the outcome of asynchronous web-service calls for membership user accounts and
' questions, event-log and search-query metrics, and order line items, with one
' completion-argument class per operation. Each class stores the object array given to its Friend
' constructor and forwards the error, cancellation flag and caller state to
' AsyncCompletedEventArgs. Its two read-only properties read fixed slots of that array: element 0
' as the typed result and element 1 as an AuthenticationToken. Both properties call
' RaiseExceptionIfNecessary first, so reading them after a failed or cancelled call throws instead
' of returning data. Because the only constructor is Friend, instances are created only within
' this assembly.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Web
Imports System.Xml.Serialization
Imports System.Data
Imports System.Math
Imports GaldeVan.ShipperService

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Membership_UserAccount_ValidateUserCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Raw values from the completed call, kept by reference because arrays are reference types.
    ''' Index 0 is read as the BVOperationResult and index 1 as the AuthenticationToken, so the
    ''' array needs at least two elements for both properties to work.
    ''' </summary>
    Private results() As Object
    ''' <summary>
    ''' Friend limits construction to this assembly. The exception, cancelled flag and userState go
    ''' unchanged to the base class, which exposes them as Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As BVOperationResult
        Get
            ' Throws a TargetInvocationException wrapping Error when the call failed, or an
            ' InvalidOperationException when it was cancelled, before any array slot is read.
            Me.RaiseExceptionIfNecessary()
            ' A Nothing in slot 0 comes back as Nothing, and an object of an unrelated type raises
            ' InvalidCastException here.
            Return CType((Me.results(0)),BVOperationResult)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' The token comes from the second slot under the same error and cancellation check as
            ' Result, so it is also unavailable after a failed call.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Membership_UserAccount_DoPasswordsMatchCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Same two-slot layout as the neighbouring classes, except that element 0 holds a Boolean.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' The check runs on every read, not at construction. An instance built with an error
            ' therefore constructs normally and throws only when a property is read.
            Me.RaiseExceptionIfNecessary()
            ' Converting Object to Boolean follows Visual Basic's runtime rules, so a Nothing in
            ' slot 0 yields False instead of throwing.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Membership_UserAccount_DoesUserHavePermissionCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' For example, an array {True, token} makes Result return True and token return that token. A
    ''' one-element array {True} still serves Result, but token then throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' The Boolean answer is taken from the first element only. No other slot affects it.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    ''' <summary>
    ''' The base constructor runs first so that the stored error and cancellation flag exist before
    ''' either property can consult them.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Reads slot 0 as a Boolean, using the same Nothing-to-False conversion as the other
            ' Boolean results in this document.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' If the constructor received Nothing for results, both properties fail with
            ' NullReferenceException once the error check passes.
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Membership_UserAccount_GeneratePasswordCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is read as the String result and element 1 as the token. Neither element is
    ''' checked when stored.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' A Nothing in slot 0 is returned as Nothing, so callers must test for it before using
            ' the string.
            Return CType((Me.results(0)),String)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' On a cancelled call this throws InvalidOperationException even if slot 1 was filled.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Membership_UserQuestion_FindByBvinCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 holds a single UserQuestion and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As UserQuestion
        Get
            Me.RaiseExceptionIfNecessary()
            ' The property has no setter, so the value can change only through the array passed to
            ' the constructor, which this class shares rather than copies.
            Return CType((Me.results(0)),UserQuestion)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Membership_UserQuestion_FindAllCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    ''' <summary>
    ''' Element 0 is expected to be a UserQuestion array rather than a single item.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As UserQuestion()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns the array as stored: an empty array stays empty and Nothing stays Nothing.
            ' An Object() or any other differently typed array raises InvalidCastException.
            Return CType((Me.results(0)),UserQuestion())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' The token is independent of the array in slot 0, so it can be read even when that
            ' array is empty.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Membership_UserQuestion_InsertCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token. Both depend on the caller filling the
    ''' array in that order.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Reads slot 0 with Visual Basic's Boolean conversion, so numeric 0 gives False and
            ' any other number gives True.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Membership_UserQuestion_UpdateCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Same layout as the other Boolean results: a Boolean at index 0 and the token at index 1.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' If both Error and Cancelled are set, Error takes precedence, and the wrapped
            ' exception is thrown instead of the cancellation one.
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Membership_UserQuestion_DeleteCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Values from the completed call are stored without a length check, so a short array fails
    ''' only when a property reads past its end.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Under these conversion rules a String "True" in slot 0 would convert to True, while
            ' a value with no Boolean conversion raises InvalidCastException.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_EventLog_LogEventCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 holds a Boolean and element 1 holds the token. No other slot is read.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Boolean result from slot 0, read only after the error and cancellation check has
            ' passed.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' Because the check comes first, a caller that handles the thrown exception never
            ' reaches the array when the call failed.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Metrics_EventLog_InsertCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    ''' <summary>
    ''' The base constructor receives the exception before this line stores results, so the ordering
    ''' cannot affect what the properties see.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' A Nothing in slot 0 reads as False here, just as it does in the other Boolean
            ' results.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_EventLog_DeleteCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Reading Result on a cancelled call throws InvalidOperationException, even when slot
            ' 0 was filled.
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_EventLog_DeleteAllCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' The array is shared with whoever created it, so later changes to its elements show up in
    ''' both properties.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Token from slot 1. For an array {False, Nothing}, Result returns False and this
            ' returns Nothing without error.
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_EventLog_FindAllCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is expected to be an EventLogEntry array and element 1 the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As EventLogEntry()
        Get
            Me.RaiseExceptionIfNecessary()
            ' An empty EventLogEntry array passes through unchanged, and Nothing stays Nothing.
            ' Element types are not checked beyond the array cast itself.
            Return CType((Me.results(0)),EventLogEntry())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_EventLog_FindByCriteriaCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Same array-result layout as the event-log FindAll class above.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As EventLogEntry()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns whatever EventLogEntry array sits in slot 0. No filtering happens in this
            ' class; any selection happened before the array was stored.
            Return CType((Me.results(0)),EventLogEntry())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_SearchQuery_FindByBvinCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 holds a single SearchQuery and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As SearchQuery
        Get
            Me.RaiseExceptionIfNecessary()
            ' Nothing in slot 0 gives Nothing, so callers need a null test before using the
            ' result.
            Return CType((Me.results(0)),SearchQuery)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_SearchQuery_FindByQueryPhaseCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Single-object result in slot 0 and token in slot 1, the same as the search-query FindByBvin
    ''' class.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As SearchQuery
        Get
            Me.RaiseExceptionIfNecessary()
            ' The cast fails with InvalidCastException if slot 0 holds anything other than a
            ' SearchQuery or Nothing.
            Return CType((Me.results(0)),SearchQuery)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Metrics_SearchQuery_InsertCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Boolean read from slot 0, with Nothing converting to False.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_SearchQuery_DeleteCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' The stored array is the only state this class adds to the base class.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' The error check runs first, so a failed call surfaces as TargetInvocationException,
            ' whose InnerException is the original Error.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Metrics_SearchQuery_DeleteAllCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' For example, an array {1, token} gives True here, because any nonzero number
            ' converts to True.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' The same two-slot Boolean layout used by the other search-query removal results.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Reads slot 0 as a Boolean after the error and cancellation check.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' Token from slot 1. A results array with fewer than two elements makes this throw
            ' IndexOutOfRangeException.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_SearchQuery_FindAllCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is expected to be a SearchQuery array.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As SearchQuery()
        Get
            Me.RaiseExceptionIfNecessary()
            ' An empty array stays empty and Nothing stays Nothing. Any other array type raises
            ' InvalidCastException.
            Return CType((Me.results(0)),SearchQuery())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Metrics_SearchQuery_FindByShopperIDCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Same array-result layout as the search-query FindAll class.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As SearchQuery()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns the SearchQuery array exactly as stored. This class applies no filtering of
            ' its own.
            Return CType((Me.results(0)),SearchQuery())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Metrics_SearchQuery_FindQueryCountReportCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 holds a System.Data.DataTable rather than one of the service's own types.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As System.Data.DataTable
        Get
            Me.RaiseExceptionIfNecessary()
            ' The DataTable is returned as stored, so a caller that changes its rows changes the
            ' instance held in the array.
            Return CType((Me.results(0)),System.Data.DataTable)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' The token stays readable alongside the table, under the same error and cancellation
            ' check.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_ReplacementTagsCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is expected to be an EmailTemplateTag array and element 1 the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As EmailTemplateTag()
        Get
            Me.RaiseExceptionIfNecessary()
            ' An empty array means no tags were returned, while Nothing passes through as Nothing,
            ' so callers should test for both.
            Return CType((Me.results(0)),EmailTemplateTag())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_CloneCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 holds a LineItem and element 1 holds the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As LineItem
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns the LineItem stored in slot 0. Any duplication happened before the array was
            ' stored, and none happens here.
            Return CType((Me.results(0)),LineItem)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_FindByBvinCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Same single-LineItem layout as the Clone result above.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As LineItem
        Get
            Me.RaiseExceptionIfNecessary()
            ' Nothing in slot 0 gives Nothing. A value of another type raises
            ' InvalidCastException.
            Return CType((Me.results(0)),LineItem)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_InsertCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Boolean from slot 0, where Nothing converts to False.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_UpdateCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' The array reference from the caller is kept as is and is never resized here.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' The error and cancellation check precedes the read, so this conversion runs only for
            ' a completed, uncancelled call.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_DeleteCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' For example, an array {"False", token} gives False here, because the string is
            ' converted by Visual Basic's Boolean rules.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_FindByOrderIdCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is expected to be a LineItem array.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As LineItem()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns the LineItem array as stored: empty stays empty and Nothing stays Nothing. A
            ' differently typed array raises InvalidCastException.
            Return CType((Me.results(0)),LineItem())
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
'''<remarks/>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Orders_LineItem_CustomPropertyExistsCompletedEventArgs
Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Element 0 is a Boolean and element 1 is the token, the same layout as every other class
    ''' here.
    ''' </summary>
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Boolean from slot 0. A Nothing there reads as False, which looks the same as a
            ' stored False.
            Return CType((Me.results(0)),Boolean)
        End Get
    End Property
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' Token from slot 1, read only after the same error and cancellation check used by
            ' every property in this document.
            Return CType((Me.results(1)),AuthenticationToken)
        End Get
    End Property
End Class
