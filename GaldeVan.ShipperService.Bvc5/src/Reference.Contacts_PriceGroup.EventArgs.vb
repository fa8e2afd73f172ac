' Carries the results of asynchronous price-group operations to completion handlers through
' AsyncCompletedEventArgs subclasses. Each one holds a positional Object array, with the return
' value in slot 0 and an AuthenticationToken in slot 1. Its properties call
' RaiseExceptionIfNecessary first, so a failed or cancelled call surfaces as an exception on any
' read.
Imports GaldeVan.ShipperService

''' <summary>
''' Result is a single PriceGroup, not an array. An empty slot 0 comes back as Nothing, so a lookup
''' that found nothing and one that returned Nothing look alike here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_PriceGroup_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' This constructor is Friend, so only code in this assembly can create the object. The three
    ''' trailing arguments are handed to the base class unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As PriceGroup
        Get
            ' The guard throws TargetInvocationException for a failure and
            ' InvalidOperationException for a cancellation, so Result never yields a value from a
            ' call that did not complete.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), PriceGroup)
        End Get
    End Property

    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary()
            ' The token comes from slot 1. An array of length one would throw
            ' IndexOutOfRangeException here even when Result reads fine.
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Slot 0 is cast to a PriceGroup array. A single PriceGroup stored there would throw
''' InvalidCastException instead of being wrapped.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_PriceGroup_FindAllCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As PriceGroup()
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), PriceGroup())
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
''' The insert, update and delete classes below share one layout, a Boolean in slot 0 and the token
''' in slot 1.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_PriceGroup_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            ' A Nothing element converts to False, which reads the same as an explicit False
            ' result.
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
''' This class has the same layout as the insert class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Contacts_PriceGroup_UpdateCompletedEventArgs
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
''' This class has the same layout again. Only the type name distinguishes it from the insert and
''' update classes.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Contacts_PriceGroup_DeleteCompletedEventArgs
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
