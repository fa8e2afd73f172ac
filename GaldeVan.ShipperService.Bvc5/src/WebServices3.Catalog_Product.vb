' Makes SOAP calls to a remote catalog service for products: comparing two products, cloning,
' shallow copying, searching with or without paging, counting matches and copying a decimal value
' to child items, along with an Async-only SKU update for a variant. Most operations come in three
' forms: a blocking call, a Begin/End pair and an event-based Async call with an optional user
' state. Each form packs its arguments into an Object array in the order of the operation's
' parameters and sends it under an operation name string. That name string ties the call to the
' SOAP settings of the attributed blocking method. Replies arrive as an Object array: slot 0 holds
' the return value and later slots hold the ByRef values, which the blocking and End methods copy
' back into the caller's token and row count. Each Async operation caches one completion delegate
' in a field and raises a Completed event that carries the raw results, error, cancel flag and
' user state.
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
    Public Overloads Sub Catalog_InternalProduct_UpdateSkuForVariantAsync(ByVal token As AuthenticationToken, ByVal baseBvin As String, ByVal keys() As String, ByVal newSku As String, ByVal userState As Object)
        ' The completion delegate is created only on the first Async call and then cached in this
        ' field, so later calls reuse it instead of allocating a new one each time.
        If (Me.Catalog_InternalProduct_UpdateSkuForVariantOperationCompleted Is Nothing) Then
            ' AddressOf binds to this instance, so the cached delegate always raises events on the
            ' proxy that started the call.
            Me.Catalog_InternalProduct_UpdateSkuForVariantOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_UpdateSkuForVariantOperationCompleted
        End If
        ' userState comes back unchanged in the event args, which lets a caller with several
        ' updates in flight tell which one finished.
        Me.InvokeAsync("Catalog_InternalProduct_UpdateSkuForVariant", New Object() {token, baseBvin, keys, newSku}, Me.Catalog_InternalProduct_UpdateSkuForVariantOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes, whether the call succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_UpdateSkuForVariantOperationCompleted(ByVal arg As Object)
        ' CompletedEvent is the hidden backing delegate of the event. If nobody has subscribed,
        ' the reply is dropped without notice, and so is any error.
        If (Not (Me.Catalog_InternalProduct_UpdateSkuForVariantCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync hands its callback an InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed on as the raw Object array, in the same slot order the blocking
            ' calls read.
            RaiseEvent Catalog_InternalProduct_UpdateSkuForVariantCompleted(Me, New Catalog_InternalProduct_UpdateSkuForVariantCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_Equals1", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_Equals1(ByRef token As AuthenticationToken, ByVal instance As Product, ByVal other As Product) As Boolean
        ' Invoke blocks until the reply arrives and throws on a SOAP fault, so the token below is
        ' updated only when the call succeeds.
        Dim results() As Object = Me.Invoke("Catalog_Product_Equals1", New Object() {token, instance, other})
        ' Slot 1 holds the token the service sends back for the ByRef parameter. Writing it back
        ' lets the caller's next call carry whatever the service returned.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is the operation's own result. The remaining slots follow the ByRef parameters in
        ' declaration order.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_Equals1(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal other As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin returns at once and does not update the token. The caller must pass the
        ' IAsyncResult to EndCatalog_Product_Equals1 to get both the result and the returned
        ' token.
        Return Me.BeginInvoke("Catalog_Product_Equals1", New Object() {token, instance, other}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_Equals1(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call is still running and rethrows any fault from the request. It
        ' then yields the same slot layout as Invoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Only the End call can update the caller's token, because the Begin call took the token
        ' ByVal.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal other As Product)
        ' Nothing is passed as userState, so Completed events from overlapping calls made through
        ' this overload cannot be told apart by state.
        Me.Catalog_Product_Equals1Async(token, instance, other, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal other As Product, ByVal userState As Object)
        ' Uses the same lazy caching as the other operations: one delegate per operation, created
        ' on first use.
        If (Me.Catalog_Product_Equals1OperationCompleted Is Nothing) Then
            Me.Catalog_Product_Equals1OperationCompleted = AddressOf Me.OnCatalog_Product_Equals1OperationCompleted
        End If
        ' InvokeAsync returns immediately and never writes the token back. A caller must read it
        ' from the results in the Completed event.
        Me.InvokeAsync("Catalog_Product_Equals1", New Object() {token, instance, other}, Me.Catalog_Product_Equals1OperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_Equals1OperationCompleted(ByVal arg As Object)
        ' With no handlers attached, a failed compare goes unnoticed, since the error travels only
        ' inside the event args.
        If (Not (Me.Catalog_Product_Equals1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result stays at slot 0 of Results and the returned token at slot 1.
            RaiseEvent Catalog_Product_Equals1Completed(Me, New Catalog_Product_Equals1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_Clone(ByRef token As AuthenticationToken, ByVal instance As Product, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean) As Product
        ' Array order must match this method's parameters, because Invoke pairs the entries with
        ' them by position. Swapping the two flags would silently swap their meaning on the
        ' service side.
        Dim results() As Object = Me.Invoke("Catalog_Product_Clone", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages})
        ' The token is read back before the product, so a cast failure on slot 0 leaves the caller
        ' holding the service's new token.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is deserialized as a new Product built from the reply, not the instance that was
        ' sent.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_Clone(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The flags are captured at the time of this call. The returned Product and token are
        ' available only from EndCatalog_Product_Clone.
        Return Me.BeginInvoke("Catalog_Product_Clone", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' Blocks on asyncResult if the clone request has not finished yet.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean)
        ' Forwards to the full overload with no user state.
        Me.Catalog_Product_CloneAsync(token, instance, cloneProductChoicesAndInputs, cloneProductImages, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal cloneProductChoicesAndInputs As Boolean, ByVal cloneProductImages As Boolean, ByVal userState As Object)
        ' The cached delegate is shared by every clone call on this proxy, so one Completed event
        ' serves them all.
        If (Me.Catalog_Product_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_Product_CloneOperationCompleted = AddressOf Me.OnCatalog_Product_CloneOperationCompleted
        End If
        ' Packs the same four values in the same order as the blocking call, so the service sees
        ' identical requests from every form.
        Me.InvokeAsync("Catalog_Product_Clone", New Object() {token, instance, cloneProductChoicesAndInputs, cloneProductImages}, Me.Catalog_Product_CloneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_CloneOperationCompleted(ByVal arg As Object)
        ' Errors and cancellations reach callers only through the event, so the clone result is
        ' lost if no handler is attached.
        If (Not (Me.Catalog_Product_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled and Error are copied as the protocol reports them; Results may not hold a
            ' usable product when either is set.
            RaiseEvent Catalog_Product_CloneCompleted(Me, New Catalog_Product_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_ShallowCop" & _
        "y", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_ShallowCopy(ByRef token As AuthenticationToken, ByVal instance As Product) As Product
        ' Only the token and the product travel. No flags are sent, unlike the clone call, which
        ' carries two options.
        Dim results() As Object = Me.Invoke("Catalog_Product_ShallowCopy", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The copy arrives as a fresh object deserialized from the reply.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_ShallowCopy(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Pair with EndCatalog_Product_ShallowCopy to get the copy and the updated token.
        Return Me.BeginInvoke("Catalog_Product_ShallowCopy", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_ShallowCopy(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' Same slot layout as the blocking call: product at 0, token at 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_ShallowCopyAsync(ByVal token As AuthenticationToken, ByVal instance As Product)
        ' Forwards with Nothing as userState.
        Me.Catalog_Product_ShallowCopyAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_ShallowCopyAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal userState As Object)
        If (Me.Catalog_Product_ShallowCopyOperationCompleted Is Nothing) Then
            ' Created once per proxy and reused by later ShallowCopy Async calls.
            Me.Catalog_Product_ShallowCopyOperationCompleted = AddressOf Me.OnCatalog_Product_ShallowCopyOperationCompleted
        End If
        ' The token is not written back here. Read it from the event's results instead.
        Me.InvokeAsync("Catalog_Product_ShallowCopy", New Object() {token, instance}, Me.Catalog_Product_ShallowCopyOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_ShallowCopyOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.Catalog_Product_ShallowCopyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_ShallowCopyCompleted(Me, New Catalog_Product_ShallowCopyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_FindByCrit" & _
        "eria", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_FindByCriteria(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal ProductSearchCriteria As ProductSearchCriteria) As Product()
        ' ProductSearchCriteria is marked IsNullable, so passing Nothing sends an explicit nil
        ' element rather than omitting it.
        Dim results() As Object = Me.Invoke("Catalog_Product_FindByCriteria", New Object() {token, ProductSearchCriteria})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is cast to a Product array. Whether an empty match arrives as an empty array or
        ' Nothing depends on the reply.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_FindByCriteria(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' No XmlElement attribute appears here, but nil handling still applies, because the
        ' serialization settings come from the attributed blocking method looked up by this name.
        Return Me.BeginInvoke("Catalog_Product_FindByCriteria", New Object() {token, ProductSearchCriteria}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' EndInvoke rethrows any fault raised by the search.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria)
        ' Forwards with no user state.
        Me.Catalog_Product_FindByCriteriaAsync(token, ProductSearchCriteria, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal userState As Object)
        If (Me.Catalog_Product_FindByCriteriaOperationCompleted Is Nothing) Then
            ' The delegate is cached so repeated searches do not allocate a new one each time.
            Me.Catalog_Product_FindByCriteriaOperationCompleted = AddressOf Me.OnCatalog_Product_FindByCriteriaOperationCompleted
        End If
        ' Criteria may be Nothing and is then sent as nil, as in the blocking call.
        Me.InvokeAsync("Catalog_Product_FindByCriteria", New Object() {token, ProductSearchCriteria}, Me.Catalog_Product_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_FindByCriteriaOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the search results are discarded.
        If (Not (Me.Catalog_Product_FindByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_FindByCriteriaCompleted(Me, New Catalog_Product_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_FindByCriteria_WithPaging", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_FindByCriteria_WithPaging(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByRef rowCount As Integer) As Product()
        ' rowCount is ByRef, so it is sent as well as received: its incoming value goes to the
        ' service as the fifth argument.
        Dim results() As Object = Me.Invoke("Catalog_Product_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount})
        ' Example: a reply of {products, token, 57} sets token from slot 1.
        token = CType(results(1),AuthenticationToken)
        ' and sets rowCount to 57 from slot 2, whatever value the caller passed in.
        rowCount = CType(results(2),Integer)
        ' The returned page of products is slot 0. Its length can differ from the row count in
        ' slot 2.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_FindByCriteria_WithPaging(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Here rowCount is ByVal. The updated count comes back only through the ByRef parameter of
        ' EndCatalog_Product_FindByCriteria_WithPaging.
        Return Me.BeginInvoke("Catalog_Product_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_FindByCriteria_WithPaging(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Product()
        ' Blocks until the paged search finishes, then reads the three slots exactly as the
        ' blocking call does.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 2 carries the count sent back by the service, which overwrites the caller's
        ' variable.
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer)
        ' Forwards all paging values unchanged, with Nothing as userState.
        Me.Catalog_Product_FindByCriteria_WithPagingAsync(token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_FindByCriteria_WithPagingAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal startRowIndex As Integer, ByVal maximumRows As Integer, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Catalog_Product_FindByCriteria_WithPagingOperationCompleted Is Nothing) Then
            ' Cached on first use and shared by later paged-search Async calls.
            Me.Catalog_Product_FindByCriteria_WithPagingOperationCompleted = AddressOf Me.OnCatalog_Product_FindByCriteria_WithPagingOperationCompleted
        End If
        ' Neither rowCount nor token is written back. Both stay in the event's Results, at slots 2
        ' and 1.
        Me.InvokeAsync("Catalog_Product_FindByCriteria_WithPaging", New Object() {token, ProductSearchCriteria, startRowIndex, maximumRows, rowCount}, Me.Catalog_Product_FindByCriteria_WithPagingOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_FindByCriteria_WithPagingOperationCompleted(ByVal arg As Object)
        ' The returned count is lost along with the page when no handler is attached.
        If (Not (Me.Catalog_Product_FindByCriteria_WithPagingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keeps the three-slot layout, with products, token and rowCount.
            RaiseEvent Catalog_Product_FindByCriteria_WithPagingCompleted(Me, New Catalog_Product_FindByCriteria_WithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_GetRowCoun" & _
        "t", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_GetRowCount(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal ProductSearchCriteria As ProductSearchCriteria, ByRef rowCount As Integer) As Integer
        ' rowCount goes out as the third argument and comes back in slot 2, as in the paged
        ' search.
        Dim results() As Object = Me.Invoke("Catalog_Product_GetRowCount", New Object() {token, ProductSearchCriteria, rowCount})
        token = CType(results(1),AuthenticationToken)
        ' The count in slot 2 arrives separately from the Integer result in slot 0. This code does
        ' not relate the two.
        rowCount = CType(results(2),Integer)
        ' Slot 0 is the operation's Integer return value.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_GetRowCount(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal rowCount As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form takes rowCount ByVal. Call EndCatalog_Product_GetRowCount to get both
        ' integers back.
        Return Me.BeginInvoke("Catalog_Product_GetRowCount", New Object() {token, ProductSearchCriteria, rowCount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_GetRowCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef rowCount As Integer) As Integer
        ' Yields the same three slots as Invoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        rowCount = CType(results(2),Integer)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal rowCount As Integer)
        ' Forwards with no user state.
        Me.Catalog_Product_GetRowCountAsync(token, ProductSearchCriteria, rowCount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_GetRowCountAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal rowCount As Integer, ByVal userState As Object)
        If (Me.Catalog_Product_GetRowCountOperationCompleted Is Nothing) Then
            ' Created on the first GetRowCount Async call and cached.
            Me.Catalog_Product_GetRowCountOperationCompleted = AddressOf Me.OnCatalog_Product_GetRowCountOperationCompleted
        End If
        ' Both integers and the token come back only inside the event's Results.
        Me.InvokeAsync("Catalog_Product_GetRowCount", New Object() {token, ProductSearchCriteria, rowCount}, Me.Catalog_Product_GetRowCountOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_GetRowCountOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when there is no subscriber.
        If (Not (Me.Catalog_Product_GetRowCountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_GetRowCountCompleted(Me, New Catalog_Product_GetRowCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_CopyValue" & _
        "ToChildrenDecimal", RequestElementName:="Catalog_Product_CopyValueToChildrenDecimal", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseElementName:="Catalog_Product_CopyValueToChildrenDecimalResponse", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Catalog_Product_CopyValueToChildren(ByRef token As AuthenticationToken, ByVal instance As Product, ByVal value As Decimal, ByVal ProductProperty As CopyableProductProperties) As <System.Xml.Serialization.XmlElementAttribute("Catalog_Product_CopyValueToChildrenDecimalResult")> Boolean
        ' Invoke gets the client method name, while the attribute maps the call to wire names that
        ' carry a Decimal suffix: the SOAP action, the request and response elements, and the
        ' result element named on the return type.
        Dim results() As Object = Me.Invoke("Catalog_Product_CopyValueToChildren", New Object() {token, instance, value, ProductProperty})
        ' The token returns in slot 1, as for every other operation here.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean from the renamed result element arrives in slot 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_Product_CopyValueToChildren(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Decimal, ByVal ProductProperty As CopyableProductProperties, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The value and the property selector travel in the same order as in the blocking call.
        Return Me.BeginInvoke("Catalog_Product_CopyValueToChildren", New Object() {token, instance, value, ProductProperty}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_Product_CopyValueToChildren(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the copy request completes and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_CopyValueToChildrenAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Decimal, ByVal ProductProperty As CopyableProductProperties)
        ' Forwards with Nothing as userState.
        Me.Catalog_Product_CopyValueToChildrenAsync(token, instance, value, ProductProperty, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_Product_CopyValueToChildrenAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Decimal, ByVal ProductProperty As CopyableProductProperties, ByVal userState As Object)
        If (Me.Catalog_Product_CopyValueToChildrenOperationCompleted Is Nothing) Then
            ' Cached so repeated copy calls share one completion delegate.
            Me.Catalog_Product_CopyValueToChildrenOperationCompleted = AddressOf Me.OnCatalog_Product_CopyValueToChildrenOperationCompleted
        End If
        ' The token is not written back. Read it from the Completed event's results.
        Me.InvokeAsync("Catalog_Product_CopyValueToChildren", New Object() {token, instance, value, ProductProperty}, Me.Catalog_Product_CopyValueToChildrenOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_CopyValueToChildrenOperationCompleted(ByVal arg As Object)
        ' The Boolean outcome and any error are dropped when no handler is attached.
        If (Not (Me.Catalog_Product_CopyValueToChildrenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keeps the blocking call's layout, with the Boolean at slot 0 and the token
            ' at slot 1.
            RaiseEvent Catalog_Product_CopyValueToChildrenCompleted(Me, New Catalog_Product_CopyValueToChildrenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
