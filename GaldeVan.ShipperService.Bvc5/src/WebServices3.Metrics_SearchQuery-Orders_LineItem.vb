' Calls search-query metrics and order line-item operations on a remote SOAP service, and returns
' typed results. The operations covered are deleting, finding and reporting on search queries,
' plus building replacement tags for a line item, cloning one and finding one. The delete-all,
' delete-older-than, find, report and line-item operations each have a blocking call, a Begin/End
' pair and two event-based Async overloads. Each of these operations sends an authentication token
' and receives it back as the second result, so the caller's token is refreshed from the reply.
' The event-based calls share one lazily created completion delegate per operation, and that
' delegate raises the matching Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when an event-based delete call finishes. It unpacks the framework's completion
    ''' arguments into the operation-specific event arguments, so subscribers get the typed result,
    ''' the error, the cancel flag and the caller's state.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_DeleteOperationCompleted(ByVal arg As Object)
        ' The hidden backing field of the event is Nothing when no handler is attached, so the
        ' cast and the allocation of event arguments are skipped entirely in that case.
        If (Not (Me.Metrics_SearchQuery_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array, the Error and the Cancelled flag are passed through unchanged, so
            ' any result cast happens later inside the event-args type, not here.
            RaiseEvent Metrics_SearchQuery_DeleteCompleted(Me, New Metrics_SearchQuery_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP action is built from two joined literals. Together with the request and response
    ''' namespaces, it must match what the service expects. Wrapped literal style puts the
    ''' parameters inside one element named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuer"& _ 
        "y_DeleteAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_DeleteAll(ByRef token As AuthenticationToken) As Boolean
        ' Invoke blocks until the reply arrives and returns the out values in order: index 0 is
        ' the function's return value and index 1 is the updated token. A SOAP fault surfaces here
        ' as an exception, before the token is touched.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_DeleteAll", New Object() {token})
        ' Because token is ByRef, the caller's variable is replaced with whatever token the
        ' service sent back, which may differ from the one sent.
        token = CType(results(1),AuthenticationToken)
        ' A narrowing cast of the deserialized return value. Under Option Strict Off, a mismatch
        ' fails only at run time.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking and returns at once. The token goes by value
    ''' because any updated token can only come back through the matching End call.
    ''' </summary>
    Public Function BeginMetrics_SearchQuery_DeleteAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_SearchQuery_DeleteAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be called with the IAsyncResult from the matching Begin call. EndInvoke waits if the
    ''' call is still running and rethrows any failure from it.
    ''' </summary>
    Public Function EndMetrics_SearchQuery_DeleteAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The array has the same layout as the blocking call: the return value first, then the
        ' token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand overload that passes Nothing as the user state, so its completion cannot be told
    ''' apart by state from other calls made the same way.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_DeleteAllAsync(ByVal token As AuthenticationToken)
        Me.Metrics_SearchQuery_DeleteAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based variant: returns immediately, and the result arrives through the
    ''' DeleteAllCompleted event instead of a return value or ByRef token.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_DeleteAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is created on first use and then kept in a field. Later calls
        ' reuse the same delegate instead of allocating a new one.
        If (Me.Metrics_SearchQuery_DeleteAllOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_DeleteAllOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_DeleteAllOperationCompleted
        End If
        ' The userState object is carried through and reappears as UserState in the completed
        ' event, which lets a caller match a completion to the request that started it.
        Me.InvokeAsync("Metrics_SearchQuery_DeleteAll", New Object() {token}, Me.Metrics_SearchQuery_DeleteAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for delete-all. Callers read the Boolean result and the returned token
    ''' from the event arguments.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_DeleteAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_DeleteAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_SearchQuery_DeleteAllCompleted(Me, New Metrics_SearchQuery_DeleteAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action name for deleting searches older than a date. The date travels as a second
    ''' wrapped parameter after the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuer"& _ 
        "y_DeleteSearchesOlderThan", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_DeleteSearchesOlderThan(ByRef token As AuthenticationToken, ByVal deleteDate As Date) As Boolean
        ' For example, a call with some token and a deleteDate sends {token, deleteDate}. The
        ' reply array then holds the Boolean at index 0 and the refreshed token at index 1.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_DeleteSearchesOlderThan", New Object() {token, deleteDate})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The parameter order in the object array must match the order used by the blocking call,
    ''' because both go to the same operation.
    ''' </summary>
    Public Function BeginMetrics_SearchQuery_DeleteSearchesOlderThan(ByVal token As AuthenticationToken, ByVal deleteDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_SearchQuery_DeleteSearchesOlderThan", New Object() {token, deleteDate}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The date is not passed here because it was only input. Only the Boolean and the token come
    ''' back.
    ''' </summary>
    Public Function EndMetrics_SearchQuery_DeleteSearchesOlderThan(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Delegates to the three-argument overload with no user state.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_DeleteSearchesOlderThanAsync(ByVal token As AuthenticationToken, ByVal deleteDate As Date)
        Me.Metrics_SearchQuery_DeleteSearchesOlderThanAsync(token, deleteDate, Nothing)
    End Sub
    
    ''' <summary>
    ''' Like the other Async overloads, this records the completion delegate once, then queues the
    ''' call with the token and date.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_DeleteSearchesOlderThanAsync(ByVal token As AuthenticationToken, ByVal deleteDate As Date, ByVal userState As Object)
        If (Me.Metrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted
        End If
        ' The completion is routed to
        ' OnMetrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted through the cached
        ' delegate field.
        Me.InvokeAsync("Metrics_SearchQuery_DeleteSearchesOlderThan", New Object() {token, deleteDate}, Me.Metrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises DeleteSearchesOlderThanCompleted only when at least one handler is attached.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_DeleteSearchesOlderThanOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_SearchQuery_DeleteSearchesOlderThanCompleted(Me, New Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Operation that returns an array of SearchQuery records, with the count bounded by the
    ''' maxResults argument sent to the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuer"& _ 
        "y_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_FindAll(ByRef token As AuthenticationToken, ByVal maxResults As Integer) As SearchQuery()
        ' For example, with maxResults = 50 the request carries {token, 50}. How many records come
        ' back is decided by the service, not checked here.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_FindAll", New Object() {token, maxResults})
        token = CType(results(1),AuthenticationToken)
        ' The returned element is cast to a SearchQuery array. If the service sends no elements,
        ' the cast returns whatever the serializer produced, which may be Nothing.
        Return CType(results(0),SearchQuery())
    End Function
    
    ''' <summary>
    ''' maxResults is boxed into the argument array as an Integer, in the same position as in the
    ''' blocking call.
    ''' </summary>
    Public Function BeginMetrics_SearchQuery_FindAll(ByVal token As AuthenticationToken, ByVal maxResults As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_SearchQuery_FindAll", New Object() {token, maxResults}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the SearchQuery array and the token from the finished call.
    ''' </summary>
    Public Function EndMetrics_SearchQuery_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As SearchQuery()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),SearchQuery())
    End Function
    
    ''' <summary>
    ''' No-state convenience overload for FindAll.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindAllAsync(ByVal token As AuthenticationToken, ByVal maxResults As Integer)
        Me.Metrics_SearchQuery_FindAllAsync(token, maxResults, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the FindAll completion delegate on first use, then starts the call.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindAllAsync(ByVal token As AuthenticationToken, ByVal maxResults As Integer, ByVal userState As Object)
        If (Me.Metrics_SearchQuery_FindAllOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_FindAllOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_FindAllOperationCompleted
        End If
        ' The token and maxResults are sent, and the result reaches subscribers through
        ' FindAllCompleted.
        Me.InvokeAsync("Metrics_SearchQuery_FindAll", New Object() {token, maxResults}, Me.Metrics_SearchQuery_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the finished FindAll result in its typed event arguments.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_SearchQuery_FindAllCompleted(Me, New Metrics_SearchQuery_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Finds search queries by shopper. The string goes to the service as the bvin element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuer"& _ 
        "y_FindByShopperID", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_FindByShopperID(ByRef token As AuthenticationToken, ByVal bvin As String) As SearchQuery()
        ' The bvin string is sent as given. Empty or Nothing values are not checked on this side.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_FindByShopperID", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),SearchQuery())
    End Function
    
    ''' <summary>
    ''' Starts the lookup by shopper without blocking. The callback runs when the reply is ready.
    ''' </summary>
    Public Function BeginMetrics_SearchQuery_FindByShopperID(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_SearchQuery_FindByShopperID", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndMetrics_SearchQuery_FindByShopperID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As SearchQuery()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),SearchQuery())
    End Function
    
    ''' <summary>
    ''' No-state overload that forwards to the full Async form.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindByShopperIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Metrics_SearchQuery_FindByShopperIDAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate setup as the other operations, keyed to this operation's own field.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindByShopperIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Metrics_SearchQuery_FindByShopperIDOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_FindByShopperIDOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_FindByShopperIDOperationCompleted
        End If
        Me.InvokeAsync("Metrics_SearchQuery_FindByShopperID", New Object() {token, bvin}, Me.Metrics_SearchQuery_FindByShopperIDOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindByShopperIDCompleted with the unpacked completion data.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_FindByShopperIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_FindByShopperIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_SearchQuery_FindByShopperIDCompleted(Me, New Metrics_SearchQuery_FindByShopperIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Report operation that takes only the token and returns a DataTable.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuer"& _ 
        "y_FindQueryCountReport", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_FindQueryCountReport(ByRef token As AuthenticationToken) As DataTable
        ' Only the token is sent, so the argument array has a single element.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_FindQueryCountReport", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The first result is cast to a DataTable. XmlSerializer rebuilds it from the schema and
        ' rows carried in the reply.
        Return CType(results(0),DataTable)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the report request.
    ''' </summary>
    Public Function BeginMetrics_SearchQuery_FindQueryCountReport(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Metrics_SearchQuery_FindQueryCountReport", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the DataTable and refreshes the caller's token from the completed call.
    ''' </summary>
    Public Function EndMetrics_SearchQuery_FindQueryCountReport(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataTable
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),DataTable)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindQueryCountReportAsync(ByVal token As AuthenticationToken)
        Me.Metrics_SearchQuery_FindQueryCountReportAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Initialises the report's completion delegate if needed, then queues the request.
    ''' </summary>
    Public Overloads Sub Metrics_SearchQuery_FindQueryCountReportAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Metrics_SearchQuery_FindQueryCountReportOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_FindQueryCountReportOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_FindQueryCountReportOperationCompleted
        End If
        Me.InvokeAsync("Metrics_SearchQuery_FindQueryCountReport", New Object() {token}, Me.Metrics_SearchQuery_FindQueryCountReportOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler that surfaces the report result through FindQueryCountReportCompleted.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_FindQueryCountReportOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_FindQueryCountReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Metrics_SearchQuery_FindQueryCountReportCompleted(Me, New Metrics_SearchQuery_FindQueryCountReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Line-item operation that sends a whole LineItem and receives an array of EmailTemplateTag.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Rep"& _ 
        "lacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As LineItem) As EmailTemplateTag()
        ' The LineItem instance is serialized into the request. Changes the service makes to it
        ' are not copied back, because only the tag array and the token are read from the reply.
        Dim results() As Object = Me.Invoke("Orders_LineItem_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Starts the replacement-tag request with the LineItem serialized at call time.
    ''' </summary>
    Public Function BeginOrders_LineItem_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItem_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the EmailTemplateTag array and the updated token.
    ''' </summary>
    Public Function EndOrders_LineItem_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Forwards to the overload with no user state.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem)
        Me.Orders_LineItem_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form of the replacement-tag call, with its own cached completion delegate.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal userState As Object)
        If (Me.Orders_LineItem_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_ReplacementTagsOperationCompleted = AddressOf Me.OnOrders_LineItem_ReplacementTagsOperationCompleted
        End If
        Me.InvokeAsync("Orders_LineItem_ReplacementTags", New Object() {token, instance}, Me.Orders_LineItem_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises ReplacementTagsCompleted when handlers are present.
    ''' </summary>
    Private Sub OnOrders_LineItem_ReplacementTagsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItem_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_ReplacementTagsCompleted(Me, New Orders_LineItem_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a LineItem and gets back a separate LineItem deserialized from the reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Clo"& _ 
        "ne", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_Clone(ByRef token As AuthenticationToken, ByVal instance As LineItem) As LineItem
        ' The returned object is built from the response XML, so it never shares a reference with
        ' the instance that was passed in.
        Dim results() As Object = Me.Invoke("Orders_LineItem_Clone", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItem)
    End Function
    
    ''' <summary>
    ''' Begins the clone request. The instance is serialized now, so later changes to it do not
    ''' affect the request.
    ''' </summary>
    Public Function BeginOrders_LineItem_Clone(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItem_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Casts the first result to LineItem and refreshes the token.
    ''' </summary>
    Public Function EndOrders_LineItem_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItem
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItem)
    End Function
    
    ''' <summary>
    ''' No-state overload for the clone call.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem)
        Me.Orders_LineItem_CloneAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sets up the clone completion delegate once, then starts the call.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As LineItem, ByVal userState As Object)
        If (Me.Orders_LineItem_CloneOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_CloneOperationCompleted = AddressOf Me.OnOrders_LineItem_CloneOperationCompleted
        End If
        Me.InvokeAsync("Orders_LineItem_Clone", New Object() {token, instance}, Me.Orders_LineItem_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Passes the clone result to CloneCompleted subscribers.
    ''' </summary>
    Private Sub OnOrders_LineItem_CloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItem_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_CloneCompleted(Me, New Orders_LineItem_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one LineItem by its bvin string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Orders_LineItem_Fin"& _ 
        "dByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Orders_LineItem_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As LineItem
        ' Both the token and bvin are sent. If the service finds nothing, the first result may
        ' deserialize as Nothing.
        Dim results() As Object = Me.Invoke("Orders_LineItem_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItem)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the lookup by bvin.
    ''' </summary>
    Public Function BeginOrders_LineItem_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Orders_LineItem_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the lookup and returns the LineItem.
    ''' </summary>
    Public Function EndOrders_LineItem_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As LineItem
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),LineItem)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Orders_LineItem_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The last event-based entry point in this file, following the same lazy delegate pattern.
    ''' </summary>
    Public Overloads Sub Orders_LineItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Orders_LineItem_FindByBvinOperationCompleted Is Nothing) Then
            Me.Orders_LineItem_FindByBvinOperationCompleted = AddressOf Me.OnOrders_LineItem_FindByBvinOperationCompleted
        End If
        ' The result will arrive through FindByBvinCompleted on the completion path.
        Me.InvokeAsync("Orders_LineItem_FindByBvin", New Object() {token, bvin}, Me.Orders_LineItem_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds the typed event arguments for FindByBvin from the framework's completion data.
    ''' </summary>
    Private Sub OnOrders_LineItem_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Orders_LineItem_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Orders_LineItem_FindByBvinCompleted(Me, New Orders_LineItem_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
