' Carries the results of asynchronous vendor operations to completion handlers, one
' AsyncCompletedEventArgs subclass per operation. Each subclass keeps the Object array it was
' built with and reads it by position. Slot 0 is the return value, which may be a Vendor, a Vendor
' array, a UserAccount array, an EmailTemplateTag array, a Boolean or an Integer. Slot 1 is an
' AuthenticationToken, and the paged lookup adds a row count in slot 2. Every property calls
' RaiseExceptionIfNecessary before indexing, so after a failure or cancellation no value can be
' read. Error and Cancelled on the base class stay readable.
Imports GaldeVan.ShipperService

''' <summary>
''' Result is a single Vendor. An empty slot 0 gives Nothing, so handlers must test for it before
''' reading members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Vendor_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' This positional array is the only state the class adds. Its length and element types are not
    ''' checked until a property casts them.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The constructor is Friend, so only this assembly creates these objects. The arguments other
    ''' than results are stored by AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Vendor
        Get
            ' This guard throws TargetInvocationException wrapping Error, or
            ' InvalidOperationException when Cancelled is True, before slot 0 is touched.
            Me.RaiseExceptionIfNecessary()
            ' If slot 0 holds something other than a Vendor, this throws InvalidCastException. A
            ' Vendor array in that slot fails the same way.
            Return CType(Me.results(0), Vendor)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' The token shares the guard, so an errored call hides it as well as the result.
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' The insert, update and delete classes below all read a Boolean from slot 0.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' CType(Nothing, Boolean) is False, so an absent value reads the same as a reported
            ' failure.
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
''' This class has the same Boolean-plus-token layout as the insert class above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Vendor_UpdateCompletedEventArgs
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
''' This class has the same Boolean layout again. Only the type name separates the three
''' write-result classes.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_DeleteCompletedEventArgs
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
''' Slot 0 holds a Vendor array. If the slot is Nothing, Result is Nothing, not an empty array.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Vendor()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Vendor())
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
''' This class has the same Vendor array layout as the find-all class.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindAllWithFilterCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Vendor()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Vendor())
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
''' This class has the filtered layout plus a row count in slot 2.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Result holds whatever array sits in slot 0. Its length is independent of rowCount.
    ''' </summary>
    Public ReadOnly Property Result() As Vendor()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Vendor())
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property

    ''' <summary>
    ''' For example, results = {threeVendors, tok, 57} gives Result.Length = 3 and rowCount = 57. No
    ''' code here checks that the two agree.
    ''' </summary>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            ' CType turns a Nothing element into 0, and an element that cannot be converted throws
            ' InvalidCastException. An array with only two elements throws
            ' IndexOutOfRangeException here, even though Result and token still work.
            Return CType(Me.results(2), Integer)
        End Get
    End Property
End Class

''' <summary>
''' Here the count is the return value itself, held in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_Vendor_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            ' For example, results = {8, tok} gives Result = 8, and a Nothing in slot 0 gives 0.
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
''' Result is the Boolean in slot 0, and a Nothing there reads as False.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_AddUserCompletedEventArgs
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
''' This class has the same layout as the add-user class above.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_RemoveUserCompletedEventArgs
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
''' Slot 0 holds a UserAccount array, unlike the vendor lookups, so the cast fails if vendors are
''' stored there.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindAssociatedUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UserAccount()
        Get
            Me.RaiseExceptionIfNecessary()
            ' A Nothing in slot 0 passes the cast and comes back as Nothing.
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
''' This class has the same UserAccount array layout as the associated-users class.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindNotAssociatedUsersCompletedEventArgs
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
''' Result is a Vendor array, not one Vendor, so handlers must cope with zero, one or several
''' entries.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_FindByUserIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Vendor()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Vendor())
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
''' Slot 0 holds an EmailTemplateTag array, and slot 1 holds the token as in every other class in
''' this file.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_Vendor_ReplacementTagsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As EmailTemplateTag()
        Get
            Me.RaiseExceptionIfNecessary()
            ' If the slot holds any other array type, this cast throws InvalidCastException.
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
