' Defines the completion callbacks and event-argument types that report the outcome of
' asynchronous calls to the shipper web service. Each CompletedEventArgs class receives the object
' array of returned values together with the error, the cancellation flag and the caller's user
' state. It hands the last three to AsyncCompletedEventArgs and exposes the first returned value
' through a typed Result property. Reading Result first checks the stored error and cancellation,
' so a failed or cancelled call throws instead of yielding a value. Each operation has a matching
' delegate that carries its args type to subscribers, while the address update returns nothing and
' so uses the plain base args.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ShipperService
    
    ''' <summary>
    ''' Signature for handling completion of the Authorized operation. Reading e.Result throws if
    ''' the call failed or was cancelled, so a handler that must not throw should test e.Error and
    ''' e.Cancelled before touching Result.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub AuthorizedCompletedEventHandler(ByVal sender As Object, ByVal e As AuthorizedCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ChangePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As ChangePasswordCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetDropShippersCompletedEventHandler(ByVal sender As Object, ByVal e As GetDropShippersCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetServiceTokenCompletedEventHandler(ByVal sender As Object, ByVal e As GetServiceTokenCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetShipperAddressCompletedEventHandler(ByVal sender As Object, ByVal e As GetShipperAddressCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetShippingMethodsCompletedEventHandler(ByVal sender As Object, ByVal e As GetShippingMethodsCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetStoreInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GetStoreInformationCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUsernamesCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsernamesCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetVersionInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionInformationCompletedEventArgs)
    
    ''' <summary>
    ''' The SendReceiveShipments and SendShipments handlers both deliver a ShipperDataset, but each
    ''' takes its own args class, so one handler method cannot be attached to both events without a
    ''' matching signature.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendReceiveShipmentsCompletedEventHandler(ByVal sender As Object, ByVal e As SendReceiveShipmentsCompletedEventArgs)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendShipmentsCompletedEventHandler(ByVal sender As Object, ByVal e As SendShipmentsCompletedEventArgs)
    
    ''' <summary>
    ''' Unlike the other handlers, this one takes the base AsyncCompletedEventArgs directly: there
    ''' is no returned value to unpack, so subscribers see only Error, Cancelled and UserState.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UpdateShipperAddressCompletedEventHandler(ByVal sender As Object, ByVal e As Global.System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them, and
    ''' DesignerCategory("code") has the IDE open the class in the code view instead of a designer.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AuthorizedCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values returned by the call in return order, and only index 0 is ever read.
        ''' The array reference is stored as passed, so the args object and whoever built it share
        ''' the same array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these args. The exception and cancelled
        ''' values become the base class's Error and Cancelled, which Result checks before it reads
        ''' the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor must receive the exception and the cancelled flag, because
            ' RaiseExceptionIfNecessary inspects only the base class's state, not the results
            ' array.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when Error is set or Cancelled is true, so a failed call never reaches
                ' the cast below and a caller cannot mistake a default False for a real answer.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the return value, so results = {True} gives Result = True. A
                ' Nothing element converts to False, and an empty or Nothing array throws before
                ' any value is returned.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetStoreInformationCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Nothing element comes back as Nothing, because StoreInformation is a reference type,
        ''' and an element of any other type makes CType throw InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As StoreInformation
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StoreInformation)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetVersionInformationCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Uses the same check-then-cast order as the other args. Because VersionInformation is a
        ''' reference type, a missing value surfaces as Nothing rather than as a default.
        ''' </summary>
        Public ReadOnly Property Result() As VersionInformation
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VersionInformation)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ChangePasswordCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Nothing element also converts to False here. The earlier check only guarantees that
        ''' the call neither failed nor was cancelled, not that the service sent an explicit value.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetDropShippersCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The array is returned as stored, not copied, so changes a caller makes to it are seen by
        ''' every later reader of Result on this args object.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetServiceTokenCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Converting the Object element to String gives Nothing when no token was returned, and
        ''' the caller must handle that before using the value.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetShipperAddressCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read of Result returns the same ShippingAddress instance held in element 0, so
        ''' edits made through one read show up in the next.
        ''' </summary>
        Public ReadOnly Property Result() As ShippingAddress
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShippingAddress)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetShippingMethodsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casting an array type does not copy it, so the ShippingMethod array the caller receives
        ''' is the one held in results, and it is Nothing if element 0 was.
        ''' </summary>
        Public ReadOnly Property Result() As ShippingMethod()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShippingMethod())
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetUsernamesCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Behaves like the drop-shipper list above: the same String array comes back on every
        ''' read, and it is Nothing when no array was returned.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SendReceiveShipmentsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Both shipment args types cast element 0 to ShipperDataset, so code that processes the
        ''' dataset can be shared between the two handlers even though their args classes differ.
        ''' </summary>
        Public ReadOnly Property Result() As ShipperDataset
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShipperDataset)
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SendShipmentsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The check still runs on every read, so reading Result again after a failed call throws
        ''' again rather than returning a cached value.
        ''' </summary>
        Public ReadOnly Property Result() As ShipperDataset
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShipperDataset)
            End Get
        End Property
    End Class
End Namespace
