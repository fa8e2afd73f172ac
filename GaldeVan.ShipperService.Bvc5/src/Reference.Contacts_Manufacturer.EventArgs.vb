' Carries the results of asynchronous manufacturer operations to completion handlers, one
' AsyncCompletedEventArgs subclass per operation. Each class keeps an Object array read by
' position: slot 0 is the operation's return value, slot 1 an AuthenticationToken, and in the
' paged lookup slot 2 a row count. Every property calls RaiseExceptionIfNecessary before it reads
' the array, so reading any value after a failed or cancelled call throws instead of returning
' data. Handlers that need to avoid that should test Error and Cancelled first. Instances can be
' built only inside this assembly, because the constructors are Friend.
Imports GaldeVan.ShipperService

''' <summary>
''' Result casts slot 0 to a Manufacturer array. If that slot holds Nothing, the property returns
''' Nothing rather than an empty array, so callers that loop over it should test for Nothing first.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' This positional payload is shared by every getter below, and its length is never checked. An
    ''' array with fewer than two elements makes token throw IndexOutOfRangeException on its first
    ''' read.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The exception, cancelled and userState arguments go to the base class, which later exposes
    ''' them as Error, Cancelled and UserState. Only results is kept here.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The field keeps a reference to the caller's array, not a copy, so later changes to its
        ' elements show through the properties.
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Manufacturer()
        Get
            ' If the call failed, this throws TargetInvocationException wrapping Error. If it was
            ' cancelled, it throws InvalidOperationException. Either way the throw happens before
            ' the array is indexed.
            Me.RaiseExceptionIfNecessary()
            ' If the element is some other object, the cast fails with InvalidCastException,
            ' because an array type cannot be converted from an unrelated type.
            Return CType(Me.results(0), Manufacturer())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            ' The token goes through the same guard as Result, so it cannot be read after an error
            ' or a cancellation, even if slot 1 was filled.
            Me.RaiseExceptionIfNecessary()
            ' Slot 1 is the token in every class in this file, whatever slot 0 holds.
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' The array layout is identical to the unfiltered find-all class above: a Manufacturer array in
''' slot 0 and the token in slot 1. Only the type name differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Manufacturer_FindAllWithFilterCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Manufacturer()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Manufacturer())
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
''' This class has the filtered layout plus a third slot for the count.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Manufacturer()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Manufacturer())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property

    ''' <summary>
    ''' Nothing here ties rowCount to the length of Result. For results = {fiveManufacturers, tok,
    ''' 120}, Result.Length is 5 while rowCount is 120.
    ''' </summary>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            ' CType from Object to Integer turns a Nothing element into 0, so a missing count
            ' reads as zero instead of throwing. An element that cannot be converted throws
            ' InvalidCastException.
            Return CType(Me.results(2), Integer)
        End Get
    End Property
End Class

''' <summary>
''' In this class the count is the return value itself, so it sits in slot 0 rather than slot 2.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            ' For example, results = {42, tok} gives Result = 42. A Nothing in slot 0 gives 0, the
            ' same as a real count of zero.
            Return CType(Me.results(0), Integer)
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
''' Result is a Boolean in slot 0. CType(Nothing, Boolean) yields False, so an empty slot cannot be
''' told apart from a reported False.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_AddUserCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' The guard above runs first, so a failed call throws here rather than reporting
            ' False.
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
''' This class has the same Boolean-plus-token layout as the add-user class above, with the same
''' False-on-Nothing behaviour.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_RemoveUserCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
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
''' Slot 0 holds a UserAccount array rather than Manufacturer objects, so handlers shared with the
''' manufacturer lookups cannot reuse the Result cast.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Manufacturer_FindAssociatedUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UserAccount()
        Get
            Me.RaiseExceptionIfNecessary()
            ' This cast throws InvalidCastException if slot 0 holds a Manufacturer array by
            ' mistake.
            Return CType(Me.results(0), UserAccount())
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
''' This class has the same UserAccount array layout as the associated-users class above. The two
''' differ only in type name.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_FindNotAssociatedUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UserAccount()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), UserAccount())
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
''' Result is a Manufacturer array, not a single Manufacturer, so handlers must allow zero, one or
''' several entries.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Manufacturer_FindByUserIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Manufacturer()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Manufacturer())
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
''' Slot 0 holds an EmailTemplateTag array. It is the only class in this file whose result is
''' neither manufacturers, users, a count nor a flag.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Manufacturer_ReplacementTagsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As EmailTemplateTag()
        Get
            Me.RaiseExceptionIfNecessary()
            ' If slot 0 is Nothing, this returns Nothing, and the cast succeeds.
            Return CType(Me.results(0), EmailTemplateTag())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class
