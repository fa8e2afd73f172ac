' Calls remote SOAP operations that update, delete and list product property choices and that
' find, insert, update and delete product reviews. Each operation comes in three client styles: a
' blocking call, a Begin/End pair and an event-based Async call. All three styles send the same
' operation name and positional argument array through the inherited SOAP client. Every operation
' sends the authentication token and reads a token back from the reply. The blocking and End
' methods overwrite the caller's token variable with that returned token. Async calls finish
' through a per-operation callback delegate, created on first use and cached in a field, which
' raises that operation's completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProp"& _ 
        "ertyChoice_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_Update(ByRef token As AuthenticationToken, ByVal pc As ProductPropertyChoice) As Boolean
        ' Invoke looks up the operation by this name among the class's methods and reads that
        ' method's SOAP attribute, so the string must match the function name exactly. The array
        ' is serialized by position into the request, so token must stay first and pc second.
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_Update", New Object() {token, pc})
        ' Invoke returns the return value first and then each ByRef parameter in declaration
        ' order. Token is the only ByRef parameter, so it sits at index 1, and this line replaces
        ' the caller's token with the one the service sent back.
        token = CType(results(1),AuthenticationToken)
        ' If results(0) is Nothing, CType turns it into False rather than throwing. A SOAP fault
        ' does not reach this line, because Invoke raises it as an exception.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_Update(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Token is passed by value because no reply exists yet; the refreshed token only becomes
        ' available from the matching End call. The callback runs when the request finishes, and
        ' asyncState is exposed on the returned IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_Update", New Object() {token, pc}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the request started by the Begin method finishes, and it rethrows
        ' any error from that request. Failures therefore surface here and not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The layout matches the blocking call: index 0 holds the Boolean and index 1 the returned
        ' token, which overwrites the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_UpdateAsync(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice)
        ' Passing Nothing as userState leaves handlers no state to tell overlapping update calls
        ' apart. Use the three-argument overload when several updates may be pending at once.
        Me.Catalog_ProductPropertyChoice_UpdateAsync(token, pc, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_UpdateAsync(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice, ByVal userState As Object)
        ' The completion delegate is built once per proxy instance and then reused by every later
        ' call to this operation, so only the first call allocates it.
        If (Me.Catalog_ProductPropertyChoice_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_UpdateOperationCompleted
        End If
        ' InvokeAsync returns at once. The cached delegate is later called with an
        ' InvokeCompletedEventArgs on the synchronization context captured here. userState travels
        ' with the call and is also the value CancelAsync takes to cancel it.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_Update", New Object() {token, pc}, Me.Catalog_ProductPropertyChoice_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion as Object because the callback delegate takes a single Object
    ''' argument. It only converts that argument and forwards it to subscribers.
    ''' </summary>
    Private Sub OnCatalog_ProductPropertyChoice_UpdateOperationCompleted(ByVal arg As Object)
        ' Not binds more loosely than Is, so this test means the event's backing delegate is not
        ' Nothing. With no subscribers, no event args are built and the reply is discarded.
        If (Not (Me.Catalog_ProductPropertyChoice_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole result array is passed on, including the token at index 1. Nothing on this
            ' path writes the token back to any caller variable, so handlers must read it from the
            ' results themselves.
            RaiseEvent Catalog_ProductPropertyChoice_UpdateCompleted(Me, New Catalog_ProductPropertyChoice_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProp"& _ 
        "ertyChoice_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' bvin travels as the second positional argument. This function's name must stay identical
        ' to the operation string, because Invoke finds the method's SOAP metadata by that string.
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_Delete", New Object() {token, bvin})
        ' The caller's token is replaced whenever Invoke returns, whether the Boolean that comes
        ' back is True or False.
        token = CType(results(1),AuthenticationToken)
        ' A False here means the service answered normally. Transport errors and SOAP faults leave
        ' through Invoke as exceptions and never reach this line.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only starts the request. The IAsyncResult returned here is the handle the End method
        ' needs to collect the outcome and the new token.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Calling End straight after Begin blocks until the reply arrives, which turns the pair
        ' into a blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the delete outcome, read after the token has already been copied out at
        ' index 1.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing userState, so completion handlers cannot tell this call from
        ' other pending deletes by state.
        Me.Catalog_ProductPropertyChoice_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily caches the completion delegate for deletes. The field is separate from the one
        ' used for updates, so each operation raises only its own completed event.
        If (Me.Catalog_ProductPropertyChoice_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_DeleteOperationCompleted
        End If
        ' The argument order token, bvin must match the blocking Delete method, because all styles
        ' share that method's SOAP metadata by name.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_Delete", New Object() {token, bvin}, Me.Catalog_ProductPropertyChoice_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductPropertyChoice_DeleteOperationCompleted(ByVal arg As Object)
        ' Skips building event args when no handler is attached. A finished delete with no
        ' subscribers is therefore silently dropped, including its returned token.
        If (Not (Me.Catalog_ProductPropertyChoice_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are copied unchanged. When the call failed, the error travels
            ' inside the event args instead of being thrown on this thread.
            RaiseEvent Catalog_ProductPropertyChoice_DeleteCompleted(Me, New Catalog_ProductPropertyChoice_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProp"& _ 
        "ertyChoice_FindByPropertyID", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_FindByPropertyID(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductPropertyChoice()
        ' Sends the token and bvin and expects an array of choices back in results(0).
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_FindByPropertyID", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If results(0) is Nothing, the caller receives Nothing rather than an empty array, so
        ' check for both before looping over the choices.
        Return CType(results(0),ProductPropertyChoice())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_FindByPropertyID(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same positional array as the blocking call. Changing the order here without changing it
        ' there would send mismatched parameters for the same operation.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_FindByPropertyID", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_FindByPropertyID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductPropertyChoice()
        ' Rethrows any failure of the finished request here, so wrap the End call, not the Begin
        ' call, in error handling.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The cast only reinterprets the deserialized array and builds no new collection.
        Return CType(results(0),ProductPropertyChoice())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_FindByPropertyIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Supplies Nothing as userState; the completed handler still receives the array and token
        ' inside its results.
        Me.Catalog_ProductPropertyChoice_FindByPropertyIDAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_FindByPropertyIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The first async lookup stores the delegate in this field, and every later lookup reuses
        ' it.
        If (Me.Catalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted
        End If
        ' Completion is posted back through the cached delegate with the same operation name,
        ' which keeps the reply tied to this method's metadata.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_FindByPropertyID", New Object() {token, bvin}, Me.Catalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductPropertyChoice_FindByPropertyIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the choice array at results index 0 and the returned token at index 1
            ' through the event args.
            RaiseEvent Catalog_ProductPropertyChoice_FindByPropertyIDCompleted(Me, New Catalog_ProductPropertyChoice_FindByPropertyIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductReview
        ' Looks up a single review by bvin. Position 0 carries the token and position 1 carries
        ' bvin.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reply with no review gives Nothing, because CType of Nothing to a class type stays
        ' Nothing.
        Return CType(results(0),ProductReview)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the lookup without blocking. The refreshed token is only available from
        ' EndCatalog_ProductReview_FindByBvin.
        Return Me.BeginInvoke("Catalog_ProductReview_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductReview
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the deserialized review object, or Nothing when results(0) is Nothing.
        Return CType(results(0),ProductReview)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductReview_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Caches this operation's own completion delegate on first use, separate from the
        ' property-choice delegates.
        If (Me.Catalog_ProductReview_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductReview_FindByBvinOperationCompleted
        End If
        ' userState is handed back on completion and is the key CancelAsync uses to cancel this
        ' lookup.
        Me.InvokeAsync("Catalog_ProductReview_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductReview_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_FindByBvinOperationCompleted(ByVal arg As Object)
        ' No subscribers means the looked-up review is never surfaced.
        If (Not (Me.Catalog_ProductReview_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductReview_FindByBvinCompleted(Me, New Catalog_ProductReview_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_FindByProductBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_FindByProductBvin(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal moderate As Boolean) As ProductReview()
        ' This operation takes three arguments, and moderate is sent by value in the third
        ' position. The reply array stays two long: results(0) is the review array and results(1)
        ' the token, because moderate is not ByRef and is not echoed back.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_FindByProductBvin", New Object() {token, bvin, moderate})
        token = CType(results(1),AuthenticationToken)
        ' The caller receives Nothing rather than an empty array whenever results(0) is Nothing.
        Return CType(results(0),ProductReview())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_FindByProductBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal moderate As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The three-element argument array must keep the same order as in the blocking call,
        ' because both send the same operation.
        Return Me.BeginInvoke("Catalog_ProductReview_FindByProductBvin", New Object() {token, bvin, moderate}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_FindByProductBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductReview()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Only the token is written back through ByRef; the moderate value chosen at Begin time is
        ' not returned.
        Return CType(results(0),ProductReview())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal moderate As Boolean)
        ' Appends a Nothing userState after moderate, so the four-argument overload receives the
        ' flag unchanged.
        Me.Catalog_ProductReview_FindByProductBvinAsync(token, bvin, moderate, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_FindByProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal moderate As Boolean, ByVal userState As Object)
        ' Caches the completion delegate for this operation on first use so that later calls reuse
        ' it.
        If (Me.Catalog_ProductReview_FindByProductBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_FindByProductBvinOperationCompleted = AddressOf Me.OnCatalog_ProductReview_FindByProductBvinOperationCompleted
        End If
        ' moderate sits between bvin and the callback. Swapping bvin and moderate would fail to
        ' compile only under Option Strict On; with Strict Off, VB would attempt implicit
        ' conversions instead.
        Me.InvokeAsync("Catalog_ProductReview_FindByProductBvin", New Object() {token, bvin, moderate}, Me.Catalog_ProductReview_FindByProductBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_FindByProductBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductReview_FindByProductBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The review array and token reach handlers through the results array, not through any
            ' ByRef variable.
            RaiseEvent Catalog_ProductReview_FindByProductBvinCompleted(Me, New Catalog_ProductReview_FindByProductBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_Insert(ByRef token As AuthenticationToken, ByVal p As ProductReview) As Boolean
        ' Sends the whole ProductReview object p in the second position, where it is serialized
        ' into the request body.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_Insert", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reports the service's answer for the insert. If results(0) is Nothing, this
        ' returns False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_Insert(ByVal token As AuthenticationToken, ByVal p As ProductReview, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' p is serialized when the request is built. Whether later changes to p reach the server
        ' depends on when serialization runs, so avoid mutating p until End returns.
        Return Me.BeginInvoke("Catalog_ProductReview_Insert", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same reply layout as the blocking insert: the result at index 0 and the token at index
        ' 1.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductReview)
        Me.Catalog_ProductReview_InsertAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_InsertAsync(ByVal token As AuthenticationToken, ByVal p As ProductReview, ByVal userState As Object)
        ' The insert operation has its own cached completion delegate, created on the first async
        ' insert.
        If (Me.Catalog_ProductReview_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductReview_InsertOperationCompleted
        End If
        ' InvokeAsync carries p and token in the same positions as the blocking Insert.
        Me.InvokeAsync("Catalog_ProductReview_Insert", New Object() {token, p}, Me.Catalog_ProductReview_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_InsertOperationCompleted(ByVal arg As Object)
        ' A finished insert with no subscriber is dropped, so code that needs the outcome must
        ' attach a handler before calling InsertAsync.
        If (Not (Me.Catalog_ProductReview_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductReview_InsertCompleted(Me, New Catalog_ProductReview_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_Update(ByRef token As AuthenticationToken, ByVal p As ProductReview) As Boolean
        ' Update takes the same argument shape as Insert, a token and a ProductReview, but goes to
        ' a distinct operation name.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_Update", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' True or False comes straight from results(0), after the token at index 1 has already
        ' replaced the caller's variable.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_Update(ByVal token As AuthenticationToken, ByVal p As ProductReview, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The caller keeps its current token until End is called, because only End writes the
        ' reply's token back.
        Return Me.BeginInvoke("Catalog_ProductReview_Update", New Object() {token, p}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Any fault from the update is rethrown by EndInvoke above, before this cast runs.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductReview)
        Me.Catalog_ProductReview_UpdateAsync(token, p, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_UpdateAsync(ByVal token As AuthenticationToken, ByVal p As ProductReview, ByVal userState As Object)
        ' Creates and caches the update completion delegate on first use only.
        If (Me.Catalog_ProductReview_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductReview_UpdateOperationCompleted
        End If
        ' The reply is delivered to OnCatalog_ProductReview_UpdateOperationCompleted through the
        ' cached delegate.
        Me.InvokeAsync("Catalog_ProductReview_Update", New Object() {token, p}, Me.Catalog_ProductReview_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductReview_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The review update outcome and returned token are wrapped together with Error,
            ' Cancelled and UserState for handlers.
            RaiseEvent Catalog_ProductReview_UpdateCompleted(Me, New Catalog_ProductReview_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductRevie"& _ 
        "w_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductReview_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes a review identified by bvin, sent in the second position after the token.
        Dim results() As Object = Me.Invoke("Catalog_ProductReview_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If results(0) is Nothing, CType yields False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductReview_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The returned IAsyncResult must be passed to EndCatalog_ProductReview_Delete to obtain
        ' both the outcome and the refreshed token.
        Return Me.BeginInvoke("Catalog_ProductReview_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductReview_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the delete result; the ByRef token was already copied out at index 1.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_ProductReview_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductReview_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Uses its own cached delegate, so review deletes and property-choice deletes raise
        ' different completed events.
        If (Me.Catalog_ProductReview_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductReview_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductReview_DeleteOperationCompleted
        End If
        ' The argument order token, bvin matches the blocking Delete, since both resolve to the
        ' same operation metadata.
        Me.InvokeAsync("Catalog_ProductReview_Delete", New Object() {token, bvin}, Me.Catalog_ProductReview_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductReview_DeleteOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the completion of the review delete is ignored.
        If (Not (Me.Catalog_ProductReview_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the Boolean and the token from the forwarded results and check Error
            ' first, because a failed call still raises this event.
            RaiseEvent Catalog_ProductReview_DeleteCompleted(Me, New Catalog_ProductReview_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
