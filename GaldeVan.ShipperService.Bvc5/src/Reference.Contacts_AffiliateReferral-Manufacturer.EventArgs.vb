' Carries the outcome of asynchronous web-service calls on affiliate referrals, contact-us
' questions, drop-ship notifications, mailing lists, mailing-list members and manufacturers, with
' one completion-argument class for each call. Every class has the same shape: a Friend
' constructor takes the raw results array with the error, cancellation flag and user state, hands
' the last three to AsyncCompletedEventArgs and keeps the array. Result casts element 0 to the
' call's return type, and token casts element 1 to AuthenticationToken. Both properties first call
' RaiseExceptionIfNecessary, so a failed or cancelled call surfaces as an exception when read
' instead of as a value. No class writes to its array after construction, and no call order
' between the two properties is needed.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Completion arguments for a Contacts_AffiliateReferral Insert call whose reply is a Boolean plus
''' a token. DebuggerStepThrough makes the debugger step over these members, and
''' DesignerCategory("code") makes design-time tools treat the class as plain code rather than open
''' a designer for it.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_AffiliateReferral_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw reply values in a fixed order: index 0 is the call's return value and index 1 is the
    ''' returned token. Both properties rely on that order and on the array having at least two
    ''' elements; any further elements are ignored.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly can build these arguments. Arrays are reference types,
    ''' so the stored field and the caller's variable are the same array; a later change to it by
    ''' its owner shows through Result and token.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class keeps exception, cancelled and userState and exposes them as Error,
        ' Cancelled and UserState. Callers can read those three without the throw that Result and
        ' token perform, for example to match a completion to its request through UserState.
        MyBase.New(exception, cancelled, userState)
        ' Nothing is validated here. An array that is Nothing, or shorter than two elements, is
        ' accepted and fails only when a property indexes it, with NullReferenceException or
        ' IndexOutOfRangeException respectively.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Runs before the array is touched. If Error is set, it throws a
            ' TargetInvocationException wrapping that error; otherwise, if Cancelled is True, it
            ' throws InvalidOperationException. So after a failed call whose results are Nothing,
            ' the reader sees the wrapped error rather than a NullReferenceException.
            Me.RaiseExceptionIfNecessary
            ' With Option Strict Off, CType from Object to Boolean goes through the runtime
            ' conversion: a boxed True comes back as True, Nothing comes back as False, and a
            ' boxed Integer such as 0 or 5 becomes False or True respectively.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Same guard as Result, so reading the token of a cancelled call throws too, even when
            ' the array holds a token.
            Me.RaiseExceptionIfNecessary
            ' A reference cast: Nothing stays Nothing, and an object of an unrelated type throws
            ' InvalidCastException.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_AffiliateReferral_FindByCriteriaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Same two-slot layout as the insert arguments, but slot 0 holds an array of AffiliateReferral
    ''' rather than a flag.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The argument order differs from the base constructor. results comes first and is kept
        ' here, while the other three go on to AsyncCompletedEventArgs in the order exception,
        ' cancelled, userState.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As AffiliateReferral()
        Get
            Me.RaiseExceptionIfNecessary
            ' The array is returned as stored, not copied, so a caller who edits an element
            ' changes what every later read of Result sees. A Nothing slot yields Nothing, which
            ' is distinct from an empty array of length 0.
            Return CType(Me.results(0),AffiliateReferral())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_ContactUsQuestion_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Same layout; slot 0 holds one ContactUsQuestion object rather than a collection.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As ContactUsQuestion
        Get
            Me.RaiseExceptionIfNecessary
            ' Result is Nothing whenever slot 0 is Nothing; this class performs no existence check
            ' of its own, so callers test for Nothing before using the object.
            Return CType(Me.results(0),ContactUsQuestion)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_ContactUsQuestion_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Completion arguments carry no behaviour beyond storage; the only derived step is the
        ' cast performed on each property read.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As ContactUsQuestion()
        Get
            Me.RaiseExceptionIfNecessary
            ' A zero-length array passes through unchanged. Indexing element 0 of it afterwards
            ' raises IndexOutOfRangeException in the caller's code, not in this class.
            Return CType(Me.results(0),ContactUsQuestion())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_ContactUsQuestion_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Storing the array does not look at the error flag. The throw is deferred until Result or
        ' token is read, so building arguments for a failed call never throws.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing is cached: each read repeats the guard and the conversion, so two reads of
            ' Result on the same instance give the same value only while the shared array is left
            ' unchanged.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_ContactUsQuestion_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Because CType to Boolean maps Nothing to False, a reply whose slot 0 is empty looks
            ' the same as an explicit False, and the two cannot be told apart through Result.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_ContactUsQuestion_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Extra trailing elements in the array are harmless; only indexes 0 and 1 are ever read by
        ' this class or its siblings.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Worked case: results = {True, tok}, no error, not cancelled gives Result True and
            ' token tok. The same array with cancelled = True makes both reads throw
            ' InvalidOperationException.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_DropShipNotification_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds a single DropShipNotification here.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As DropShipNotification
        Get
            Me.RaiseExceptionIfNecessary
            ' A reference cast: an instance of DropShipNotification or a derived type passes,
            ' while an unrelated type throws InvalidCastException at read time, not at
            ' construction.
            Return CType(Me.results(0),DropShipNotification)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_DropShipNotification_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A string in slot 0 also converts: "True" or "false" becomes True or False, while
            ' text such as "yes" throws InvalidCastException.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_DropShipNotification_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' userState is passed through untouched and comes back as UserState, even when the call
        ' failed or was cancelled.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Any value Result returns has passed the guard, so a False here comes from a call
            ' with no Error that was not cancelled.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_DropShipNotification_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1 is read the same way in every class in this file, whatever the type in slot
            ' 0.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_AddMembersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Same Boolean-plus-token layout, for the AddMembers call on a mailing list.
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
            ' A boxed Double such as 0.0 converts to False and 2.5 to True through the same
            ' runtime conversion.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_SendToListCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Result and token are independent; reading token first, or never reading Result,
            ' changes nothing in either.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds an array of MailingList objects.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As MailingList()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returned as stored; a Nothing slot gives Nothing, not an empty array.
            Return CType(Me.results(0),MailingList())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_FindAllPublicCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Identical to the FindAll arguments apart from the class name, so the result type alone does
    ''' not reveal which call finished.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As MailingList()
        Get
            Me.RaiseExceptionIfNecessary
            ' Same array cast as the FindAll arguments; an element type unrelated to MailingList
            ' throws InvalidCastException.
            Return CType(Me.results(0),MailingList())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds a single MailingList here.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As MailingList
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 comes back as Nothing without any error.
            Return CType(Me.results(0),MailingList)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' An array of one element makes this read succeed while the token read throws
            ' IndexOutOfRangeException, because only token reaches index 1.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' The cancellation check applies even when slot 0 already holds a valid Boolean.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A cancelled delete throws InvalidOperationException here instead of reporting False.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_CheckMembershipCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Same layout: a Boolean in slot 0 and a token in slot 1.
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
            ' As with the other Boolean results, an empty slot 0 reads as False, so a Nothing
            ' reply cannot be told apart from a False reply.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_ExportToCommaDelimitedCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds text here rather than a flag or objects.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' CType to String on an Object uses the runtime string conversion: a String comes back
            ' unchanged, Nothing stays Nothing, and a boxed number such as 42 comes back as "42".
            Return CType(Me.results(0),String)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingList_ImportFromCommaDelimitedCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Only the flag in slot 0 is carried; no details of the imported data appear in these
            ' arguments.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_ReplacementTagsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds an array of EmailTemplateTag.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As EmailTemplateTag()
        Get
            Me.RaiseExceptionIfNecessary
            ' The array reference is shared with the stored results, so edits to its elements are
            ' seen by later reads.
            Return CType(Me.results(0),EmailTemplateTag())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds a single MailingListMember.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As MailingListMember
        Get
            Me.RaiseExceptionIfNecessary
            ' An unrelated type in slot 0 throws InvalidCastException, and Nothing passes through
            ' unchanged.
            Return CType(Me.results(0),MailingListMember)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' An error that reached the constructor is rethrown here wrapped in
            ' TargetInvocationException; its original exception is the InnerException.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed True in slot 0 unboxes directly to True.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading Error first lets a handler avoid the exception; Result itself never returns
            ' normally when Error is set.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_FindByListIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds an array of MailingListMember.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As MailingListMember()
        Get
            Me.RaiseExceptionIfNecessary
            ' A length-0 array and Nothing are distinct results here, and both pass through
            ' without error.
            Return CType(Me.results(0),MailingListMember())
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_MailingListMember_DeleteByEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' The flag is the only outcome carried for this delete; these arguments include no
            ' count of removed entries.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_Manufacturer_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot 0 holds a single Manufacturer.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Manufacturer
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing in slot 0 gives Nothing; a Manufacturer or derived instance passes, and
            ' anything else throws InvalidCastException.
            Return CType(Me.results(0),Manufacturer)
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_Manufacturer_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Same guard-then-convert sequence as every other Boolean result in this file.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_Manufacturer_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' The string "False" in slot 0 would convert to False through the runtime conversion.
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
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Class Contacts_Manufacturer_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' After a cancellation or error this read throws instead of returning False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' A one-element results array makes this read throw IndexOutOfRangeException even when
            ' Result succeeds.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class
