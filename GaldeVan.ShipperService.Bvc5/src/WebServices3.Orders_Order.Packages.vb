' Client-side SOAP calls for order packages, gift certificates and inventory reservation, each
' sending an authentication token and an order to a remote web service. Most operations share one
' wire call across three shapes: a blocking method on Invoke, a Begin/End pair on BeginInvoke and
' EndInvoke, and an event-based Async method on InvokeAsync. When an Async call finishes, a
' private handler raises that operation's Completed event. Blocking and End methods read the
' result at index 0 and the refreshed token at index 1. Async forms cache one completion delegate
' per operation in a field and reuse it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback that InvokeAsync runs when a CopyItemsTo call finishes; it turns the
    ''' generic InvokeCompletedEventArgs into the operation's own event-args type and raises the
    ''' public event.
    ''' </summary>
    Private Sub OnOrders_Order_CopyItemsToOperationCompleted(ByVal arg As Object)
        ' In Visual Basic the hidden CompletedEvent field holds the event's handler list and is
        ' Nothing when no one has subscribed, so with no subscribers the result is dropped and no
        ' args object is built.
        If (Not (Me.Orders_Order_CopyItemsToCompletedEvent) Is Nothing) Then
            ' The cast relies on InvokeAsync handing its callback an InvokeCompletedEventArgs; any
            ' other argument type would throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the whole response array, so a subscriber gets both the return value and
            ' the token. Error, Cancelled and UserState pass through unchanged, so failed or
            ' cancelled calls can be told apart and matched to the call that started them.
            RaiseEvent Orders_Order_CopyItemsToCompleted(Me, New Orders_Order_CopyItemsToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped document/literal binding: the request and response bodies are single elements named
    ''' after the operation in the given namespace. The SOAP action is split with &amp; only to fit
    ''' the line and must match what the service expects exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_GetGiftCe" & _
        "rtificates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_GetGiftCertificates(ByRef token As AuthenticationToken, ByVal instance As Order) As GiftCertificate()
        ' Invoke serializes the arguments in this order and blocks until the response arrives; a
        ' SOAP fault surfaces as an exception here, before token is touched, so the caller's token
        ' stays as it was.
        Dim results() As Object = Me.Invoke("Orders_Order_GetGiftCertificates", New Object() {token, instance})
        ' The service sends the token back as an out value after the return value, so index 1
        ' holds it, and ByRef overwrites the caller's variable with the server's copy.
        token = CType(results(1),AuthenticationToken)
        ' If the response carries no array, the cast yields Nothing rather than an empty array, so
        ' callers should test for both.
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Starts the same call without blocking; token goes by value here, so the refreshed token
    ''' comes back only through EndOrders_Order_GetGiftCertificates.
    ''' </summary>
    Public Function BeginOrders_Order_GetGiftCertificates(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_GetGiftCertificates", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Needs the IAsyncResult from the matching Begin call; EndInvoke waits for the response and
    ''' rethrows any fault, then the array is unpacked exactly as in the blocking form.
    ''' </summary>
    Public Function EndOrders_Order_GetGiftCertificates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As GiftCertificate()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writing the token back is the only way a Begin/End caller receives the server's updated
        ' token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),GiftCertificate())
    End Function
    
    ''' <summary>
    ''' Overload with no userState; with Nothing as state, the completed event cannot tell
    ''' overlapping calls of this operation apart by state.
    ''' </summary>
    Public Overloads Sub Orders_Order_GetGiftCertificatesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_GetGiftCertificatesAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form that returns at once and reports through
    ''' Orders_Order_GetGiftCertificatesCompleted, which InvokeAsync raises through the
    ''' synchronization context current when this method was called.
    ''' </summary>
    Public Overloads Sub Orders_Order_GetGiftCertificatesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        ' The delegate is built on first use and cached in this field, so later calls share it
        ' instead of allocating a new one each time.
        If (Me.Orders_Order_GetGiftCertificatesOperationCompleted Is Nothing) Then
            Me.Orders_Order_GetGiftCertificatesOperationCompleted = AddressOf Me.OnOrders_Order_GetGiftCertificatesOperationCompleted
        End If
        ' userState comes back unchanged in the event args, where a caller can use it to pair each
        ' completion with its request.
        Me.InvokeAsync("Orders_Order_GetGiftCertificates", New Object() {token, instance}, Me.Orders_Order_GetGiftCertificatesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same pattern as the CopyItemsTo handler: skip when unsubscribed, otherwise wrap the response
    ''' and raise the event.
    ''' </summary>
    Private Sub OnOrders_Order_GetGiftCertificatesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_GetGiftCertificatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_GetGiftCertificatesCompleted(Me, New Orders_Order_GetGiftCertificatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds one package to an order. The Boolean is the service's own answer and is separate from
    ''' faults, which arrive as exceptions.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddPackage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddPackage(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal p As Package) As Boolean
        ' Three arguments go out in the order token, order, package; the response still has only
        ' two entries because token is the only ByRef parameter.
        Dim results() As Object = Me.Invoke("Orders_Order_AddPackage", New Object() {token, instance, p})
        token = CType(results(1),AuthenticationToken)
        ' CType converts a Nothing result to False, so a missing value reads the same as a
        ' negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of AddPackage; keep the returned IAsyncResult to pass to
    ''' EndOrders_Order_AddPackage.
    ''' </summary>
    Public Function BeginOrders_Order_AddPackage(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddPackage", New Object() {token, instance, p}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The token written back here is the one the server returned, not the one given to the Begin
    ''' call.
    ''' </summary>
    Public Function EndOrders_Order_AddPackage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddPackageAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal p As Package)
        Me.Orders_Order_AddPackageAsync(token, instance, p, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches its completion delegate like the other Async methods, then queues the request with
    ''' all three arguments.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddPackageAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal p As Package, ByVal userState As Object)
        If (Me.Orders_Order_AddPackageOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddPackageOperationCompleted = AddressOf Me.OnOrders_Order_AddPackageOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_AddPackage", New Object() {token, instance, p}, Me.Orders_Order_AddPackageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_AddPackageCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_AddPackageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddPackageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AddPackageCompleted(Me, New Orders_Order_AddPackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Batch form of AddPackage that sends the whole array in one request; one Boolean comes back
    ''' for the whole array, with no per-package result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_AddPackages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_AddPackages(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal pg() As Package) As Boolean
        ' pg travels as one array element of the request body; an empty array still costs a full
        ' round trip.
        Dim results() As Object = Me.Invoke("Orders_Order_AddPackages", New Object() {token, instance, pg})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the batch add, paired with EndOrders_Order_AddPackages.
    ''' </summary>
    Public Function BeginOrders_Order_AddPackages(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal pg() As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_AddPackages", New Object() {token, instance, pg}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the result and token the same way as the blocking batch call.
    ''' </summary>
    Public Function EndOrders_Order_AddPackages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal pg() As Package)
        Me.Orders_Order_AddPackagesAsync(token, instance, pg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based batch add; the cached delegate routes completion to
    ''' OnOrders_Order_AddPackagesOperationCompleted.
    ''' </summary>
    Public Overloads Sub Orders_Order_AddPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal pg() As Package, ByVal userState As Object)
        If (Me.Orders_Order_AddPackagesOperationCompleted Is Nothing) Then
            Me.Orders_Order_AddPackagesOperationCompleted = AddressOf Me.OnOrders_Order_AddPackagesOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_AddPackages", New Object() {token, instance, pg}, Me.Orders_Order_AddPackagesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the batch result for subscribers of Orders_Order_AddPackagesCompleted.
    ''' </summary>
    Private Sub OnOrders_Order_AddPackagesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_AddPackagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_AddPackagesCompleted(Me, New Orders_Order_AddPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a package identified by the string bvin rather than by a Package object, so the
    ''' caller must already hold that identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_RemovePackag" & _
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_RemovePackage(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String) As Boolean
        ' The order and the identifier are both sent; the service receives the pair.
        Dim results() As Object = Me.Invoke("Orders_Order_RemovePackage", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' As with AddPackage, a Nothing result converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of RemovePackage; bvin is sent as given.
    ''' </summary>
    Public Function BeginOrders_Order_RemovePackage(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_RemovePackage", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same two entries as the blocking form.
    ''' </summary>
    Public Function EndOrders_Order_RemovePackage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_Order_RemovePackageAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String)
        Me.Orders_Order_RemovePackageAsync(token, instance, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based removal with the same lazily cached completion delegate.
    ''' </summary>
    Public Overloads Sub Orders_Order_RemovePackageAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_Order_RemovePackageOperationCompleted Is Nothing) Then
            Me.Orders_Order_RemovePackageOperationCompleted = AddressOf Me.OnOrders_Order_RemovePackageOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_RemovePackage", New Object() {token, instance, bvin}, Me.Orders_Order_RemovePackageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_RemovePackageCompleted only when someone listens.
    ''' </summary>
    Private Sub OnOrders_Order_RemovePackageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_RemovePackageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_RemovePackageCompleted(Me, New Orders_Order_RemovePackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the packages recorded for an order as an array; only the token and the order go out.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindPackages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindPackages(ByRef token As AuthenticationToken, ByVal instance As Order) As Package()
        Dim results() As Object = Me.Invoke("Orders_Order_FindPackages", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' A missing array comes back as Nothing, as in the gift-certificate call.
        Return CType(results(0),Package())
    End Function
    
    ''' <summary>
    ''' Begin form of FindPackages.
    ''' </summary>
    Public Function BeginOrders_Order_FindPackages(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindPackages", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form of FindPackages, which updates the caller's token through ByRef.
    ''' </summary>
    Public Function EndOrders_Order_FindPackages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package())
    End Function
    
    Public Overloads Sub Orders_Order_FindPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_FindPackagesAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based lookup; the package array reaches subscribers inside the Results array passed to
    ''' the event args.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_FindPackagesOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindPackagesOperationCompleted = AddressOf Me.OnOrders_Order_FindPackagesOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindPackages", New Object() {token, instance}, Me.Orders_Order_FindPackagesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_FindPackagesCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_FindPackagesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindPackagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindPackagesCompleted(Me, New Orders_Order_FindPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as FindPackages but a different service operation, so it has its own
    ''' action, delegate field and completed event.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindSuggest" & _
        "edPackages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindSuggestedPackages(ByRef token As AuthenticationToken, ByVal instance As Order) As Package()
        ' Only the token and the order are sent; which packages count as suggested is decided by
        ' the service.
        Dim results() As Object = Me.Invoke("Orders_Order_FindSuggestedPackages", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package())
    End Function
    
    Public Function BeginOrders_Order_FindSuggestedPackages(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindSuggestedPackages", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form of FindSuggestedPackages; a Nothing array passes through the cast unchanged.
    ''' </summary>
    Public Function EndOrders_Order_FindSuggestedPackages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package())
    End Function
    
    Public Overloads Sub Orders_Order_FindSuggestedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_FindSuggestedPackagesAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form with its own cached delegate, separate from the FindPackages one.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindSuggestedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_FindSuggestedPackagesOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindSuggestedPackagesOperationCompleted = AddressOf Me.OnOrders_Order_FindSuggestedPackagesOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindSuggestedPackages", New Object() {token, instance}, Me.Orders_Order_FindSuggestedPackagesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_FindSuggestedPackagesCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_FindSuggestedPackagesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindSuggestedPackagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindSuggestedPackagesCompleted(Me, New Orders_Order_FindSuggestedPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Shipped-package query; same request and response shape as the other Find calls, under a
    ''' separate operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_FindShipped" & _
        "Packages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_FindShippedPackages(ByRef token As AuthenticationToken, ByVal instance As Order) As Package()
        ' Blocks until the service replies or faults.
        Dim results() As Object = Me.Invoke("Orders_Order_FindShippedPackages", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package())
    End Function
    
    Public Function BeginOrders_Order_FindShippedPackages(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_FindShippedPackages", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form; reads the package array and the token from the same two positions.
    ''' </summary>
    Public Function EndOrders_Order_FindShippedPackages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package())
    End Function
    
    Public Overloads Sub Orders_Order_FindShippedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_FindShippedPackagesAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form; completion goes to OnOrders_Order_FindShippedPackagesOperationCompleted
    ''' through the cached delegate.
    ''' </summary>
    Public Overloads Sub Orders_Order_FindShippedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_FindShippedPackagesOperationCompleted Is Nothing) Then
            Me.Orders_Order_FindShippedPackagesOperationCompleted = AddressOf Me.OnOrders_Order_FindShippedPackagesOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_FindShippedPackages", New Object() {token, instance}, Me.Orders_Order_FindShippedPackagesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_FindShippedPackagesCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_FindShippedPackagesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_FindShippedPackagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_FindShippedPackagesCompleted(Me, New Orders_Order_FindShippedPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Asks the service to clear the order's suggested packages; the Boolean is the service's
    ''' answer, and a Nothing result converts to False.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_ClearSugge" & _
        "stedPackages", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_ClearSuggestedPackages(ByRef token As AuthenticationToken, ByVal instance As Order) As Boolean
        Dim results() As Object = Me.Invoke("Orders_Order_ClearSuggestedPackages", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of ClearSuggestedPackages.
    ''' </summary>
    Public Function BeginOrders_Order_ClearSuggestedPackages(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_Order_ClearSuggestedPackages", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form; the token update works as in every other End method here.
    ''' </summary>
    Public Function EndOrders_Order_ClearSuggestedPackages(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Orders_Order_ClearSuggestedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order)
        Me.Orders_Order_ClearSuggestedPackagesAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form with the usual lazily cached delegate.
    ''' </summary>
    Public Overloads Sub Orders_Order_ClearSuggestedPackagesAsync(ByVal token As AuthenticationToken, ByVal instance As Order, ByVal userState As Object)
        If (Me.Orders_Order_ClearSuggestedPackagesOperationCompleted Is Nothing) Then
            Me.Orders_Order_ClearSuggestedPackagesOperationCompleted = AddressOf Me.OnOrders_Order_ClearSuggestedPackagesOperationCompleted
        End If
        Me.InvokeAsync("Orders_Order_ClearSuggestedPackages", New Object() {token, instance}, Me.Orders_Order_ClearSuggestedPackagesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Orders_Order_ClearSuggestedPackagesCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnOrders_Order_ClearSuggestedPackagesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_Order_ClearSuggestedPackagesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_Order_ClearSuggestedPackagesCompleted(Me, New Orders_Order_ClearSuggestedPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Only a blocking form of this operation appears here; it sends a string array named errors as
    ''' a third argument with the token and order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_Order_ReserveInve" & _
        "ntoryForAllItems", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_Order_ReserveInventoryForAllItems(ByRef token As AuthenticationToken, ByVal instance As Order, ByVal errors() As String) As Boolean
        ' Only two entries are read from the response and errors is passed ByVal, so the array the
        ' caller passes is sent as input and is not refreshed from the reply.
        Dim results() As Object = Me.Invoke("Orders_Order_ReserveInventoryForAllItems", New Object() {token, instance, errors})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the service's answer for the whole order, with no per-item breakdown in
        ' the return value.
        Return CType(results(0),Boolean)
    End Function
    
End Class
