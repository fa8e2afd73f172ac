' Client-side SOAP proxy operations for product lookups, a date-range report and a product
' property update, each offered in three calling styles over the inherited SoapHttpClientProtocol:
' a blocking call through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an
' event-based call through InvokeAsync. Every operation sends the authentication token as its
' first argument and reads a replacement token from index 1 of the results array, so the blocking
' and End methods overwrite the caller's token variable after each call. The return value sits at
' index 0, and any further ByRef value, such as the paged row count, follows at index 2. The
' event-based path builds one completion callback per operation on first use, caches it in a
' field, and when a response arrives wraps the base-class results in that operation's event-args
' type and raises its Completed event.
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
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' EndInvoke waits for the call started by the matching Begin method to finish and rethrows
        ' any failure from it; the array it returns holds the return value at index 0 and the
        ' token sent back by the service at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is replaced, not merged, so the caller's variable afterwards holds whatever
        ' token the service returned, and becomes Nothing if the response carried none.
        token = CType(results(1), AuthenticationToken)
        ' CType only casts the deserialized object, so a nil result becomes Nothing rather than an
        ' empty array and callers must allow for both.
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByOrderAsync(ByVal token As AuthenticationToken, ByVal orderId As String)
        ' Passing Nothing as user state means the completion handler cannot tell overlapping calls
        ' apart by state; use the three-argument overload when several requests may be outstanding
        ' at once.
        Me.Catalog_InternalProduct_FindByOrderAsync(token, orderId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByOrderAsync(ByVal token As AuthenticationToken, ByVal orderId As String, ByVal userState As Object)
        ' The completion delegate is created on first use and kept in a field, so later calls
        ' reuse the same delegate instead of allocating a new one each time.
        If (Me.Catalog_InternalProduct_FindByOrderOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByOrderOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByOrderOperationCompleted
        End If
        ' InvokeAsync returns at once; the completion is posted through the synchronization
        ' context captured at this point, so a handler attached on a UI thread runs on that
        ' thread. The token is passed by value here, so the refreshed token reaches the caller
        ' only inside the results array of the event arguments.
        Me.InvokeAsync("Catalog_InternalProduct_FindByOrder", New Object() {token, orderId}, Me.Catalog_InternalProduct_FindByOrderOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync completes; arg is the InvokeCompletedEventArgs built by the base
    ''' class, carrying the results array, any error, the cancel flag and the user state.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByOrderOperationCompleted(ByVal arg As Object)
        ' Checks the backing event field so no event args are built when nothing listens; with no
        ' handler attached, the results and any error of the call are simply dropped.
        If (Not (Me.Catalog_InternalProduct_FindByOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are handed on unchanged, so a handler must
            ' check Error and Cancelled before reading the results, whose index 1 still holds the
            ' returned token.
            RaiseEvent Catalog_InternalProduct_FindByOrderCompleted(Me, New Catalog_InternalProduct_FindByOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindByCriteria_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindByCriteria_WithPaging(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Product()
        ' The request array must follow the parameter order of the wrapped SOAP message. rowCount
        ' is sent as well because a ByRef parameter of a SOAP method travels both in the request
        ' and in the response.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount})
        ' ByRef values come back after the return value in the order the ByRef parameters are
        ' declared: token at index 1, rowCount at index 2.
        token = CType(results(1), AuthenticationToken)
        ' For a response of {products, newToken, 57}, rowCount becomes 57 whatever the caller
        ' passed in, for example 0; CInt turns a missing count into 0 and throws if the value
        ' cannot be converted to Integer.
        rowCount = CInt(results(2))
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByCriteria_WithPaging(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' rowCount is passed by value on this path, so the count returned by the service is only
        ' available through the ByRef argument of the End method; callback and asyncState go
        ' straight to the base class.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByCriteria_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Product()
        ' Must receive the IAsyncResult from
        ' BeginCatalog_InternalProduct_FindByCriteria_WithPaging, and unpacks the same three slots
        ' as the blocking call: products at 0, token at 1, row count at 2.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        rowCount = CInt(results(2))
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Delegates with no user state, so only one such call should be in flight if the handler
        ' needs to tell calls apart.
        Me.Catalog_InternalProduct_FindByCriteria_WithPagingAsync(token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        ' Uses a field of its own, separate from the other operations, so each operation's
        ' completion is routed to its own handler and event.
        If (Me.Catalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted
        End If
        ' The refreshed token and row count come back inside the results array that feeds the
        ' event arguments, at indexes 1 and 2, not through the token and rowCount values given
        ' here.
        Me.InvokeAsync("Catalog_InternalProduct_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount}, Me.Catalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same relay as the other completion handlers, but the paging event args get the full
    ''' three-slot results array, so the row count is still at index 2 there.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByCriteria_WithPagingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByCriteria_WithPagingCompleted(Me, New Catalog_InternalProduct_FindByCriteria_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindByCriteria", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindByCriteria(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal ProductSearchCriteria As ProductSearchCriteria) As Product()
        ' Because the parameter is marked IsNullable, a Nothing criteria object is sent as an
        ' explicit nil element rather than being left out of the request.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByCriteria", New Object() {token, ProductSearchCriteria})
        token = CType(results(1), AuthenticationToken)
        ' With no paging arguments there is no row count to read back; only the Product array at
        ' index 0 and the token at index 1 are taken from the response.
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByCriteria(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same two-element request as the blocking call; the returned IAsyncResult must
        ' be kept for the matching End call.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByCriteria", New Object() {token, ProductSearchCriteria}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' EndInvoke rethrows any SOAP fault or transport error from the call here rather than at
        ' Begin time.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria)
        ' Convenience overload that sends no user state.
        Me.Catalog_InternalProduct_FindByCriteriaAsync(token, ProductSearchCriteria, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal userState As Object)
        ' Lazily caches the completion delegate for this operation on first use.
        If (Me.Catalog_InternalProduct_FindByCriteriaOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByCriteriaOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByCriteriaOperationCompleted
        End If
        ' The criteria object is serialized when the request is sent, which may happen on another
        ' thread, so changing it right after this call can affect what is transmitted.
        Me.InvokeAsync("Catalog_InternalProduct_FindByCriteria", New Object() {token, ProductSearchCriteria}, Me.Catalog_InternalProduct_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the base-class completion data into the criteria-specific event and does nothing when
    ''' no handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByCriteriaOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args hold the raw results array; the Product array is at index 0 and the
            ' refreshed token at index 1.
            RaiseEvent Catalog_InternalProduct_FindByCriteriaCompleted(Me, New Catalog_InternalProduct_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindBySku", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindBySku(ByRef token As AuthenticationToken, ByVal sku As String) As Product
        ' Returns a single Product rather than an array; when the service sends a nil result,
        ' CType yields Nothing, so callers must check for Nothing before use.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindBySku", New Object() {token, sku})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindBySku(ByVal token As AuthenticationToken, ByVal sku As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the SKU lookup without blocking; the request array carries the token and the SKU
        ' in that order.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindBySku", New Object() {token, sku}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindBySku(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' Unpacks the single Product at index 0 and the token at index 1, rethrowing any failure
        ' of the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindBySkuAsync(ByVal token As AuthenticationToken, ByVal sku As String)
        ' Convenience overload that sends no user state.
        Me.Catalog_InternalProduct_FindBySkuAsync(token, sku, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindBySkuAsync(ByVal token As AuthenticationToken, ByVal sku As String, ByVal userState As Object)
        ' Lazily caches the completion delegate for the SKU lookup on first use.
        If (Me.Catalog_InternalProduct_FindBySkuOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindBySkuOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindBySkuOperationCompleted
        End If
        ' The refreshed token reaches the caller only through the event arguments, not through the
        ' token argument passed here.
        Me.InvokeAsync("Catalog_InternalProduct_FindBySku", New Object() {token, sku}, Me.Catalog_InternalProduct_FindBySkuOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the SKU completed event only when a handler is attached; otherwise the response is
    ''' dropped.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindBySkuOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindBySkuCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindBySkuCompleted(Me, New Catalog_InternalProduct_FindBySkuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindByChoiceIdLight", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindByChoiceIdLight(ByRef token As AuthenticationToken, ByVal choiceId As String) As Product()
        ' Light and Full share the same request shape in this proxy and differ only in the SOAP
        ' operation name sent; any difference in how much of each product is filled in is decided
        ' by the service.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByChoiceIdLight", New Object() {token, choiceId})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByChoiceIdLight(ByVal token As AuthenticationToken, ByVal choiceId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the light lookup by choice id without blocking.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByChoiceIdLight", New Object() {token, choiceId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByChoiceIdLight(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' Unpacks the Product array at index 0 and the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByChoiceIdLightAsync(ByVal token As AuthenticationToken, ByVal choiceId As String)
        Me.Catalog_InternalProduct_FindByChoiceIdLightAsync(token, choiceId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByChoiceIdLightAsync(ByVal token As AuthenticationToken, ByVal choiceId As String, ByVal userState As Object)
        ' Lazily caches the completion delegate for the light lookup on first use.
        If (Me.Catalog_InternalProduct_FindByChoiceIdLightOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByChoiceIdLightOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByChoiceIdLightOperationCompleted
        End If
        ' Sends token and choice id; the results reach the handler in the event arguments.
        Me.InvokeAsync("Catalog_InternalProduct_FindByChoiceIdLight", New Object() {token, choiceId}, Me.Catalog_InternalProduct_FindByChoiceIdLightOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion to the light-lookup event only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByChoiceIdLightOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByChoiceIdLightCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByChoiceIdLightCompleted(Me, New Catalog_InternalProduct_FindByChoiceIdLightCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindByChoiceIdFull", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindByChoiceIdFull(ByRef token As AuthenticationToken, ByVal choiceId As String) As Product()
        ' Same unpacking as the light variant: products at index 0, refreshed token at index 1.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindByChoiceIdFull", New Object() {token, choiceId})
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindByChoiceIdFull(ByVal token As AuthenticationToken, ByVal choiceId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the full lookup by choice id without blocking.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindByChoiceIdFull", New Object() {token, choiceId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindByChoiceIdFull(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' Must receive the IAsyncResult from BeginCatalog_InternalProduct_FindByChoiceIdFull; a
        ' result from another operation does not fit this unpacking.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByChoiceIdFullAsync(ByVal token As AuthenticationToken, ByVal choiceId As String)
        Me.Catalog_InternalProduct_FindByChoiceIdFullAsync(token, choiceId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindByChoiceIdFullAsync(ByVal token As AuthenticationToken, ByVal choiceId As String, ByVal userState As Object)
        ' Lazily caches the completion delegate for the full lookup on first use.
        If (Me.Catalog_InternalProduct_FindByChoiceIdFullOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindByChoiceIdFullOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindByChoiceIdFullOperationCompleted
        End If
        ' Sends token and choice id; the Full and Light calls each have their own cached callback
        ' and event, so their completions do not mix.
        Me.InvokeAsync("Catalog_InternalProduct_FindByChoiceIdFull", New Object() {token, choiceId}, Me.Catalog_InternalProduct_FindByChoiceIdFullOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion to the full-lookup event only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindByChoiceIdFullOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindByChoiceIdFullCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindByChoiceIdFullCompleted(Me, New Catalog_InternalProduct_FindByChoiceIdFullCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_FindTotalProductsOrdered", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_FindTotalProductsOrdered(ByRef token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date) As System.Data.DataTable
        ' The two Date values are serialized as XML dateTime values in the order start then end;
        ' the reply is read back as a DataTable, which the XML serializer can handle because
        ' DataTable implements IXmlSerializable.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_FindTotalProductsOrdered", New Object() {token, startDate, endDate})
        token = CType(results(1), AuthenticationToken)
        ' A nil reply gives Nothing here rather than an empty table, so callers must check before
        ' reading rows.
        Return CType(results(0), System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_FindTotalProductsOrdered(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the date-range report without blocking; the Date arguments are boxed into the
        ' request array in the same order as the blocking call.
        Return Me.BeginInvoke("Catalog_InternalProduct_FindTotalProductsOrdered", New Object() {token, startDate, endDate}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_FindTotalProductsOrdered(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataTable
        ' Unpacks the DataTable at index 0 and the refreshed token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindTotalProductsOrderedAsync(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date)
        ' Convenience overload that sends no user state.
        Me.Catalog_InternalProduct_FindTotalProductsOrderedAsync(token, startDate, endDate, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_FindTotalProductsOrderedAsync(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date, ByVal userState As Object)
        ' Lazily caches the completion delegate for the report on first use.
        If (Me.Catalog_InternalProduct_FindTotalProductsOrderedOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_FindTotalProductsOrderedOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_FindTotalProductsOrderedOperationCompleted
        End If
        ' The table and token come back only inside the event arguments' results.
        Me.InvokeAsync("Catalog_InternalProduct_FindTotalProductsOrdered", New Object() {token, startDate, endDate}, Me.Catalog_InternalProduct_FindTotalProductsOrderedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion to the report event only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_FindTotalProductsOrderedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_InternalProduct_FindTotalProductsOrderedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_InternalProduct_FindTotalProductsOrderedCompleted(Me, New Catalog_InternalProduct_FindTotalProductsOrderedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduct_SetPropertyValue", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_InternalProduct_SetPropertyValue(ByRef token As AuthenticationToken, ByVal productId As String, ByVal propertyId As String, ByVal propertyValue As String) As Boolean
        ' The request carries the token and then product id, property id and value, all as
        ' strings, in the order the wrapped SOAP message expects.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_SetPropertyValue", New Object() {token, productId, propertyId, propertyValue})
        token = CType(results(1), AuthenticationToken)
        ' CBool turns a missing result into False, so a nil reply and an explicit false look the
        ' same to the caller.
        Return CBool(results(0))
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_SetPropertyValue(ByVal token As AuthenticationToken, ByVal productId As String, ByVal propertyId As String, ByVal propertyValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the property update without blocking; the outcome is known only after the End
        ' method is called.
        Return Me.BeginInvoke("Catalog_InternalProduct_SetPropertyValue", New Object() {token, productId, propertyId, propertyValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_SetPropertyValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any failure of the call; otherwise returns the Boolean at index 0 after storing
        ' the token from index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CBool(results(0))
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_SetPropertyValueAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal propertyId As String, ByVal propertyValue As String)
        ' Convenience overload that sends no user state.
        Me.Catalog_InternalProduct_SetPropertyValueAsync(token, productId, propertyId, propertyValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_SetPropertyValueAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal propertyId As String, ByVal propertyValue As String, ByVal userState As Object)
        ' Lazily caches the completion delegate for the property update on first use, in the same
        ' way as the other operations.
        If (Me.Catalog_InternalProduct_SetPropertyValueOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_SetPropertyValueOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_SetPropertyValueOperationCompleted
        End If
        ' The Boolean outcome and the refreshed token reach the caller only through the results
        ' array that the completion callback receives.
        Me.InvokeAsync("Catalog_InternalProduct_SetPropertyValue", New Object() {token, productId, propertyId, propertyValue}, Me.Catalog_InternalProduct_SetPropertyValueOperationCompleted, userState)
    End Sub
    
End Class
