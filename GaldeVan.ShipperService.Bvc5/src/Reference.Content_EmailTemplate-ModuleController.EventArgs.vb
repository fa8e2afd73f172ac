' Event-argument classes that deliver the outcome of asynchronous web-service calls to the
' handlers of their completion events, covering email templates, tag replacement and module
' lookups. Each class is built from an object array of the call's returned values, plus the error,
' cancellation flag and caller state that the AsyncCompletedEventArgs base keeps. Its typed Result
' property reads slot 0 of that array, and its token property reads slot 1 as an
' AuthenticationToken. Both getters call RaiseExceptionIfNecessary first, so after a failed or
' cancelled call a handler must check Error or Cancelled before it touches them, or the read
' throws.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Completion data for the subject replacement with a user, whose Result is a String.
''' DebuggerStepThrough makes the debugger step over these members rather than into them.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedSubject_WithUserCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Holds the call's values in a fixed order: slot 0 is the result and slot 1 the token. Only
    ''' the array reference is stored, so the array is shared with the code that passed it.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Being Friend, only code in the same assembly can create one. exception, cancelled and
    ''' userState go to the base class, which exposes them as Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' VB requires this call first; it stores the error and cancel state that
        ' RaiseExceptionIfNecessary checks when a getter runs.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Returns slot 0 as a String. CType from Object uses VB conversion, so a boxed number such as
    ''' 42 comes back as "42" rather than throwing, and Nothing stays Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            ' Throws the stored error wrapped in a TargetInvocationException if the call failed,
            ' or an InvalidOperationException if it was cancelled, before the array is indexed.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    ''' <summary>
    ''' Reads the second slot, so an array with fewer than two elements makes this getter throw
    ''' IndexOutOfRangeException even when the call succeeded.
    ''' </summary>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' Converting Object to a class type is a plain reference cast: a slot holding another
            ' type throws InvalidCastException, and Nothing returns Nothing.
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Same two-slot layout as the user variant above, for the mailing-list-member variant; Result
''' again yields slot 0 as a String.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Nothing is cached from this array, so each read of Result or token repeats the error check
    ''' and the conversion.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' A handler that sees Cancelled = True and still reads Result gets
            ' InvalidOperationException here. UserState stays readable, because the base property
            ' does not run this check.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the Rma subject variant: a String result in slot 0 and an
''' AuthenticationToken in slot 1.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' userState is the object the caller supplied when it started the call. Handing it back lets
    ''' one handler tell apart several calls that are in flight at once.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Example: results = {"Subject A", tok} yields "Subject A", while {Nothing, tok}
            ' yields Nothing. Code that concatenates or measures the text should allow for the
            ' missing value.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Gift-certificate variant of the subject replacement, with the same String-and-token layout.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Result and token read the stored array on every call, so a later change to an element of
        ' the passed array shows through them.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' The error check runs here too, so reading token after a failed call throws just as
            ' Result does, even though the token has its own slot.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the plain body replacement; Result is the String in slot 0.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBodyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' No length or null check is made here. A short or missing array only shows up as an
        ' exception when a getter indexes it.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Example: a slot 0 of "<p>Hi</p>" comes back unchanged. A boxed Boolean True would be
            ' converted to the text "True" rather than rejected.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Product variant of the body replacement, returning a String result and the token.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The array is kept whole rather than split into typed fields; the typed conversions
        ' happen only when a property is read.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Runs after the check on the line above, so a failed call never reaches this index,
            ' whatever the array holds.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Order variant of the body replacement, with the same slot layout as the other body classes.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithOrderCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' Placing the check before the index matters: a failed call surfaces as its own error
            ' rather than as a cast or index exception from an unfilled array.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Vendor variant of the body replacement; Result is a String and token an AuthenticationToken.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithVendorCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Calling token twice returns the same object reference both times, because it is read
            ' from the same array slot.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' User variant of the body replacement, laid out like the subject-with-user class at the top.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithUserCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' If slot 0 holds Nothing, Result is Nothing rather than an empty string, so a length
            ' check needs a null test first.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Mailing-list-member variant of the body replacement, with the same String result.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' Handlers should test e.Error and e.Cancelled first. Reading Result without doing so
            ' turns a reported failure into an exception thrown inside the handler.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Rma variant of the body replacement, returning a String and the token.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithRmaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Even when Result is not read, reading the token still needs a call that neither
            ' failed nor was cancelled.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Gift-certificate variant of the body replacement, with the same two-slot layout.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' VB's conversion also parses nothing here; it only turns the slot's value into text,
            ' so a String in slot 0 passes through as the same instance.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for a lookup by identifier, whose Result is an EmailTemplate object instead of
''' text.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As EmailTemplate
        Get
            Me.RaiseExceptionIfNecessary()
            ' A reference cast: slot 0 must hold an EmailTemplate, or Nothing, which is returned
            ' as Nothing. Callers should handle Nothing before they use the template's members.
            Return CType(Me.results(0), EmailTemplate)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for an insert, whose Result is a Boolean in slot 0.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' CType to Boolean uses VB conversion: True stays True, a boxed 0 becomes False, the
            ' string "True" becomes True, and Nothing becomes False. Non-Boolean text such as
            ' "abc" throws InvalidCastException.
            Return CType(Me.results(0), Boolean)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for an update, with a Boolean result and the token.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' Because Nothing in slot 0 converts to False, a missing value cannot be told apart
            ' from a real False through this property.
            Return CType(Me.results(0), Boolean)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for a delete; Result is a Boolean read the same way as for insert and update.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' After a cancelled delete, this line is never reached: the check above throws
            ' InvalidOperationException before any value is read.
            Return CType(Me.results(0), Boolean)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for fetching all templates, whose Result is an EmailTemplate array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplate_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As EmailTemplate()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Slot 0 must already be an EmailTemplate array. An Object array holding templates
            ' throws InvalidCastException, because no element-by-element conversion happens.
            Return CType(Me.results(0), EmailTemplate())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for tag replacement, with the replaced text as a String in slot 0.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_EmailTemplateTag_ReplaceTagsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Example: results = {"Dear Ann", tok} gives "Dear Ann". The value is passed through
            ' as stored, with no further processing here.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the category-template lookup, whose Result is a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindCategoryTemplatesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Returns the same array instance that sits in slot 0, so changing its elements also
            ' changes what later reads of Result return.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the category-template-editor lookup, returning a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindCategoryTemplateEditorsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Slot 0 holding Nothing yields Nothing rather than an empty array, and a For Each
            ' over that value throws NullReferenceException.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the content-block lookup; Result is a String array and token the second
''' slot.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindContentBlocksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' A String array passes through this cast unchanged, while an Object array of strings
            ' fails with InvalidCastException.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the report lookup, with the same String-array layout.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindReportsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' The token does not depend on Result's type. It is always read from slot 1, even when
            ' slot 0 holds an array.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the product-template lookup, returning a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindProductTemplatesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' The array's length is whatever the stored array has. An empty array comes back as
            ' zero elements, not Nothing.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the theme lookup; Result is a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindThemesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            ' Cancelled calls throw here before indexing, so a handler should skip Result when
            ' e.Cancelled is True.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the product-task-editor lookup, with a String-array result.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindProductTaskEditorCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Each read returns the stored reference and makes no copy, so callers that sort or
            ' edit the array affect every other reader of these arguments.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the order-task-editor lookup, with the same String-array result and token.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindOrderTaskEditorCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' Reading token alone still enforces the error check, so a handler cannot get the
            ' token from a failed call through this property.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the offer lookup; Result is a String array taken from slot 0.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindOffersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' An array in slot 0 of another element type, such as Integer(), makes this cast throw
            ' InvalidCastException.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the category-template preview-image lookup, whose Result is a single String
''' rather than an array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Unlike the lookups that return lists, this reads one String. A boxed value is
            ' converted to its text, and Nothing stays Nothing.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the product-template preview-image lookup, returning one String.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindProductTemplatePreviewImageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' If the call failed, the error is thrown on the line above, so this conversion runs
            ' only on a successful, uncancelled call.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the theme preview-image lookup, with a single String result and the token.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindThemePreviewImageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            ' Example: results = {"preview.png", tok} yields "preview.png", and {Nothing, tok}
            ' yields Nothing, so callers should test for Nothing before building a path.
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the product-choice lookup, whose Result is a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindProductChoicesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' The element count is simply that of the stored array, with no filtering or sorting
            ' applied here.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the product-input lookup, returning a String array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindProductInputsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' Nothing in slot 0 yields Nothing, so code that reads Length on the result must test
            ' for Nothing first.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion data for the checkout lookup, with the same String-array result in slot 0 and token
''' in slot 1.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class Content_ModuleController_FindCheckoutsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary()
            ' As in the other lookup classes, slot 0 must be a String array. The check on the line
            ' above guarantees the call neither failed nor was cancelled.
            Return CType(Me.results(0), String())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class
