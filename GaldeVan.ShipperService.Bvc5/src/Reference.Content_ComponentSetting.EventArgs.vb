''' <summary>
''' Carries the results of asynchronous component-setting operations to completion handlers through
''' four AsyncCompletedEventArgs subclasses. Each one keeps a positional Object array, with the
''' return value in slot 0 and an AuthenticationToken in slot 1. The getters call
''' RaiseExceptionIfNecessary before reading, so a failed or cancelled call throws on any property
''' access. This first class reads slot 0 as a ComponentSetting array.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Content_ComponentSetting_FindAllByComponentIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' The array is stored as passed and indexed only when a property is read.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As ComponentSetting()
        Get
            Me.RaiseExceptionIfNecessary()
            ' If slot 0 holds Nothing, this returns Nothing. If it holds a single
            ' ComponentSetting, the cast throws InvalidCastException.
            Return CType(Me.results(0), ComponentSetting())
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
''' Result is a single ComponentSetting, so an empty slot 0 reads as Nothing rather than as an empty
''' collection.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class Content_ComponentSetting_FindSettingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As ComponentSetting
        Get
            ' The guard throws TargetInvocationException wrapping Error, or
            ' InvalidOperationException after cancellation, before slot 0 is read.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), ComponentSetting)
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
''' Result is the Boolean in slot 0. CType turns a Nothing there into False.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Content_ComponentSetting_SaveCompletedEventArgs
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
''' This class has the same Boolean-plus-token layout as the save class above.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")> _
Public Class Content_ComponentSetting_DeleteByComponentIdCompletedEventArgs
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
            ' An array with a single element throws IndexOutOfRangeException here, even though
            ' Result succeeds.
            Return CType(Me.results(1), AuthenticationToken)
        End Get
    End Property
End Class
