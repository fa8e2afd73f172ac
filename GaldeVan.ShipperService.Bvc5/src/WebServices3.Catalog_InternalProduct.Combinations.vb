' Client-side SOAP calls for a set of catalog product operations: cross-sells, complex-phrase
' search, creating and looking up choice combinations, choice and input types, gift certificate
' codes, combination products and shallow copy. Each operation offers up to three calling styles.
' A blocking call goes through Invoke. A Begin/End pair wraps BeginInvoke and EndInvoke. An
' event-based Async overload wraps InvokeAsync and reports through a private completion handler
' that raises a Completed event. Every request sends the AuthenticationToken as its first
' argument, and every blocking and End method reads a token back from the second slot of the
' result array. The completion delegates are per-instance fields, created on first use and shared
' by all later async calls of that operation.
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
    Public Function BeginCatalog_InternalProduct_CrossSells(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the cross-sells request without blocking. The token and product go in the order
        ' the service expects, and the returned IAsyncResult is later handed to
        ' EndCatalog_InternalProduct_CrossSells to collect the products.
        Return Me.BeginInvoke("Catalog_InternalProduct_CrossSells", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_CrossSells(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' EndInvoke waits for the request to finish and rethrows any fault from it. Index 0 of the
        ' result array holds the return value, and the ByRef values follow in parameter order.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 is the token as sent back by the service. Assigning it to the ByRef parameter
        ' replaces the caller's token variable with the returned one.
        token = CType(results(1),AuthenticationToken)
        ' If the service sent no array, CType passes Nothing through, so callers can get Nothing
        ' rather than an empty Product array.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CrossSellsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Forwards to the full overload with no user state, so a Completed handler sees Nothing in
        ' UserState for calls started this way.
        Me.Catalog_InternalProduct_CrossSellsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CrossSellsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' The completion delegate is built once per proxy instance and kept in a field, so every
        ' later call through this overload reuses the same handler.
        If (Me.Catalog_InternalProduct_CrossSellsOperationCompleted Is Nothing) Then
            ' AddressOf binds the private handler that InvokeAsync calls when the request ends.
            ' InvokeAsync raises it through the synchronization context captured when the call
            ' starts.
            Me.Catalog_InternalProduct_CrossSellsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_CrossSellsOperationCompleted
        End If
        ' The argument array must match the service signature in count and order, because the
        ' values are serialized by position into the wrapped request element.
        Me.InvokeAsync("Catalog_InternalProduct_CrossSells", New Object() {token, instance}, Me.Catalog_InternalProduct_CrossSellsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs from InvokeAsync and rewraps its results, error,
    ''' cancelled flag and user state in this operation's own completed-event args.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_CrossSellsOperationCompleted(ByVal arg As Object)
        ' Catalog_InternalProduct_CrossSellsCompletedEvent is the backing field VB creates for the
        ' Completed event. When no handler is attached it is Nothing, and the completion is
        ' dropped without notice, errors included.
        If (Not (Me.Catalog_InternalProduct_CrossSellsCompletedEvent) Is Nothing) Then
            ' The cast relies on InvokeAsync passing InvokeCompletedEventArgs. Any other object
            ' would throw InvalidCastException inside the callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded, not thrown, so a failed call reaches handlers as
            ' an event with Error set instead of as an exception.
            RaiseEvent Catalog_InternalProduct_CrossSellsCompleted(Me, New Catalog_InternalProduct_CrossSellsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_SearchByComplexPhrase", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_SearchByComplexPhrase(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal shopperId As String, ByVal ignoreMetrics As Boolean, ByVal maxResults As Integer) As ProductSearchResultGroup()
        ' A blocking call. If the service returns a fault, Invoke throws, so the two assignments
        ' below never run and the caller's token stays as it was.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_SearchByComplexPhrase", New Object() {token, ProductSearchCriteria, shopperId, ignoreMetrics, maxResults})
        ' Runs only after Invoke succeeds, and overwrites the caller's token variable with the one
        ' returned at index 1.
        token = CType(results(1),AuthenticationToken)
        ' Returns the search groups from index 0. A missing array comes back as Nothing, not as an
        ' empty array.
        Return CType(results(0),ProductSearchResultGroup())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_SearchByComplexPhrase(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal shopperId As String, ByVal ignoreMetrics As Boolean, ByVal maxResults As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' shopperId, ignoreMetrics and maxResults pass straight through with no checks. A zero or
        ' negative maxResults reaches the service exactly as given.
        Return Me.BeginInvoke("Catalog_InternalProduct_SearchByComplexPhrase", New Object() {token, ProductSearchCriteria, shopperId, ignoreMetrics, maxResults}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_SearchByComplexPhrase(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductSearchResultGroup()
        ' Must receive the IAsyncResult from BeginCatalog_InternalProduct_SearchByComplexPhrase.
        ' It blocks until that request completes if it has not already.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same result layout as the blocking call: the returned token sits at index 1 and replaces
        ' the caller's token through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductSearchResultGroup())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_SearchByComplexPhraseAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal shopperId As String, ByVal ignoreMetrics As Boolean, ByVal maxResults As Integer)
        ' Forwards all five search arguments with a Nothing user state to the overload that
        ' actually starts the request.
        Me.Catalog_InternalProduct_SearchByComplexPhraseAsync(token, ProductSearchCriteria, shopperId, ignoreMetrics, maxResults, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_SearchByComplexPhraseAsync(ByVal token As AuthenticationToken, ByVal ProductSearchCriteria As ProductSearchCriteria, ByVal shopperId As String, ByVal ignoreMetrics As Boolean, ByVal maxResults As Integer, ByVal userState As Object)
        ' Lazily creates the shared completion delegate. Concurrent searches on one instance all
        ' finish through this single handler, told apart only by their user state.
        If (Me.Catalog_InternalProduct_SearchByComplexPhraseOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_SearchByComplexPhraseOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_SearchByComplexPhraseOperationCompleted
        End If
        ' The parameters must appear here in the same order as in the blocking and Begin calls:
        ' token, criteria, shopper id, metrics flag, result limit.
        Me.InvokeAsync("Catalog_InternalProduct_SearchByComplexPhrase", New Object() {token, ProductSearchCriteria, shopperId, ignoreMetrics, maxResults}, Me.Catalog_InternalProduct_SearchByComplexPhraseOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the raw completion into the search-specific event args before raising the event.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_SearchByComplexPhraseOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is subscribed, so a search started with no listener
        ' finishes unseen.
        If (Not (Me.Catalog_InternalProduct_SearchByComplexPhraseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the whole Results array, so the typed args can read the search groups and
            ' the updated token from it.
            RaiseEvent Catalog_InternalProduct_SearchByComplexPhraseCompleted(Me, New Catalog_InternalProduct_SearchByComplexPhraseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_CreateCombinations", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_CreateCombinations(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Boolean
        ' Sends the token and product, and blocks until the service answers or faults.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_CreateCombinations", New Object() {token, instance})
        ' On success, the returned token at index 1 replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean gives False, so a missing return element reads the same as
        ' the service reporting False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_CreateCombinations(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the create-combinations request. The caller keeps the IAsyncResult and passes it
        ' to EndCatalog_InternalProduct_CreateCombinations.
        Return Me.BeginInvoke("Catalog_InternalProduct_CreateCombinations", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_CreateCombinations(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the request started by the Begin call is done, and rethrows a fault if
        ' there was one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Hands the token returned by the service back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome comes from index 0. If that element is Nothing, it becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CreateCombinationsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Forwards with a Nothing user state.
        Me.Catalog_InternalProduct_CreateCombinationsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_CreateCombinationsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' Creates the shared completion delegate on the first async create-combinations call made
        ' on this instance.
        If (Me.Catalog_InternalProduct_CreateCombinationsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_CreateCombinationsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_CreateCombinationsOperationCompleted
        End If
        ' Sends the token and product in the same order as the blocking call, and routes
        ' completion to the private handler below.
        Me.InvokeAsync("Catalog_InternalProduct_CreateCombinations", New Object() {token, instance}, Me.Catalog_InternalProduct_CreateCombinationsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Catalog_InternalProduct_CreateCombinationsCompleted with the outcome, error,
    ''' cancellation and user state from InvokeAsync.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_CreateCombinationsOperationCompleted(ByVal arg As Object)
        ' Skips the event entirely when no handler is attached.
        If (Not (Me.Catalog_InternalProduct_CreateCombinationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A failed call arrives with Error set. The Boolean and token stay inside Results for
            ' the typed args to read.
            RaiseEvent Catalog_InternalProduct_CreateCombinationsCompleted(Me, New Catalog_InternalProduct_CreateCombinationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_GetChoiceCombinationForChoices", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetChoiceCombinationForChoices(ByRef token As AuthenticationToken, ByVal productBvin As String, ByVal keys() As String) As ProductChoiceCombination
        ' Sends productBvin and keys as two separate parameters after the token, in that order,
        ' and blocks for the answer.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetChoiceCombinationForChoices", New Object() {token, productBvin, keys})
        ' Copies the returned token into the caller's variable only when the call succeeded.
        token = CType(results(1),AuthenticationToken)
        ' A single object is returned. When the service sends none, the cast yields Nothing
        ' instead of failing, so callers must allow for no matching combination.
        Return CType(results(0),ProductChoiceCombination)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetChoiceCombinationForChoices(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal keys() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form takes the same three values, followed by the callback and state that
        ' BeginInvoke passes along.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetChoiceCombinationForChoices", New Object() {token, productBvin, keys}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetChoiceCombinationForChoices(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceCombination
        ' Collects the finished lookup. The order of results is the same as for the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token replaces the caller's token through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' May be Nothing when the service returns no combination.
        Return CType(results(0),ProductChoiceCombination)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetChoiceCombinationForChoicesAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal keys() As String)
        ' Forwards the product id and keys with no user state.
        Me.Catalog_InternalProduct_GetChoiceCombinationForChoicesAsync(token, productBvin, keys, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetChoiceCombinationForChoicesAsync(ByVal token As AuthenticationToken, ByVal productBvin As String, ByVal keys() As String, ByVal userState As Object)
        ' Creates the shared completion delegate once for this operation on this instance.
        If (Me.Catalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted
        End If
        ' The argument array must stay in token, productBvin, keys order to match the service
        ' signature.
        Me.InvokeAsync("Catalog_InternalProduct_GetChoiceCombinationForChoices", New Object() {token, productBvin, keys}, Me.Catalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the raw completion into the combination-lookup event args.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_GetChoiceCombinationForChoicesOperationCompleted(ByVal arg As Object)
        ' Skipped when nobody subscribes to
        ' Catalog_InternalProduct_GetChoiceCombinationForChoicesCompleted.
        If (Not (Me.Catalog_InternalProduct_GetChoiceCombinationForChoicesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded as values for handlers to inspect, not thrown.
            RaiseEvent Catalog_InternalProduct_GetChoiceCombinationForChoicesCompleted(Me, New Catalog_InternalProduct_GetChoiceCombinationForChoicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_GetProductChoiceAndInputTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetProductChoiceAndInputTypes(ByRef token As AuthenticationToken) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ChoiceOrInput()
        ' Only the token is sent. The return attribute marks array items as non-nullable, so nil
        ' items are not expected in the returned list.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetProductChoiceAndInputTypes", New Object() {token})
        ' The token sent back at index 1 replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' A missing list comes back as Nothing, not as an empty array.
        Return CType(results(0),ChoiceOrInput())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetProductChoiceAndInputTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request with the token as the only service argument.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetProductChoiceAndInputTypes", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetProductChoiceAndInputTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ChoiceOrInput()
        ' Waits for the request begun by the Begin call and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the returned token back to the caller.
        token = CType(results(1),AuthenticationToken)
        ' Reads the choice and input types from index 0.
        Return CType(results(0),ChoiceOrInput())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetProductChoiceAndInputTypesAsync(ByVal token As AuthenticationToken)
        ' Forwards with a Nothing user state.
        Me.Catalog_InternalProduct_GetProductChoiceAndInputTypesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetProductChoiceAndInputTypesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates the completion delegate on first use and keeps it for later calls.
        If (Me.Catalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted
        End If
        ' The one-element argument array mirrors the blocking call's single parameter.
        Me.InvokeAsync("Catalog_InternalProduct_GetProductChoiceAndInputTypes", New Object() {token}, Me.Catalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw completion in this operation's event args.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_GetProductChoiceAndInputTypesOperationCompleted(ByVal arg As Object)
        ' No event is raised when no handler is attached.
        If (Not (Me.Catalog_InternalProduct_GetProductChoiceAndInputTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass straight through to the typed args.
            RaiseEvent Catalog_InternalProduct_GetProductChoiceAndInputTypesCompleted(Me, New Catalog_InternalProduct_GetProductChoiceAndInputTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_GenerateGiftCertificateCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GenerateGiftCertificateCode(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As String
        ' Sends the token and product, and blocks until a code string or a fault comes back.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GenerateGiftCertificateCode", New Object() {token, instance})
        ' On success, the caller's token is replaced with the one at index 1.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to String stays Nothing, so callers must expect a Nothing code as well
        ' as an empty one.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GenerateGiftCertificateCode(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the gift-certificate code request. Pass the IAsyncResult to the End method to
        ' read the code.
        Return Me.BeginInvoke("Catalog_InternalProduct_GenerateGiftCertificateCode", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GenerateGiftCertificateCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Blocks until the request finishes, and rethrows a fault if there was one.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Returns the updated token through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' The code string sits at index 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GenerateGiftCertificateCodeAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Forwards with no user state.
        Me.Catalog_InternalProduct_GenerateGiftCertificateCodeAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GenerateGiftCertificateCodeAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' Creates the completion delegate once per instance for this operation.
        If (Me.Catalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted
        End If
        ' Token and product go in the same order as in the blocking call.
        Me.InvokeAsync("Catalog_InternalProduct_GenerateGiftCertificateCode", New Object() {token, instance}, Me.Catalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the gift-certificate completion event with the wrapped results.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_GenerateGiftCertificateCodeOperationCompleted(ByVal arg As Object)
        ' A completion with no subscribers is ignored.
        If (Not (Me.Catalog_InternalProduct_GenerateGiftCertificateCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A failure shows up through Error on the event args, not as an exception.
            RaiseEvent Catalog_InternalProduct_GenerateGiftCertificateCodeCompleted(Me, New Catalog_InternalProduct_GenerateGiftCertificateCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_GetCombinationProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_GetCombinationProducts(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Product()
        ' Sends the token and product, and blocks until the service returns the combination
        ' products.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_GetCombinationProducts", New Object() {token, instance})
        ' On success, the returned token replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' Nothing passes through the cast when the service sends no array.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_GetCombinationProducts(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the combination-products request. The End method turns the IAsyncResult into the
        ' product array.
        Return Me.BeginInvoke("Catalog_InternalProduct_GetCombinationProducts", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_GetCombinationProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product()
        ' Waits for completion and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Hands the returned token back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' The products are at index 0 and may be Nothing.
        Return CType(results(0),Product())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetCombinationProductsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Forwards with a Nothing user state.
        Me.Catalog_InternalProduct_GetCombinationProductsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_GetCombinationProductsAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' Creates the shared completion delegate on the first async call of this operation.
        If (Me.Catalog_InternalProduct_GetCombinationProductsOperationCompleted Is Nothing) Then
            Me.Catalog_InternalProduct_GetCombinationProductsOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_GetCombinationProductsOperationCompleted
        End If
        ' Parameter order matches the blocking call: token, then product.
        Me.InvokeAsync("Catalog_InternalProduct_GetCombinationProducts", New Object() {token, instance}, Me.Catalog_InternalProduct_GetCombinationProductsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw completion in this operation's event args and raises the event.
    ''' </summary>
    Private Sub OnCatalog_InternalProduct_GetCombinationProductsOperationCompleted(ByVal arg As Object)
        ' Skipped when no handler is attached to the Completed event.
        If (Not (Me.Catalog_InternalProduct_GetCombinationProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards results, error, cancellation and user state unchanged.
            RaiseEvent Catalog_InternalProduct_GetCombinationProductsCompleted(Me, New Catalog_InternalProduct_GetCombinationProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_InternalProduc"& _ 
        "t_ShallowCopy", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_InternalProduct_ShallowCopy(ByRef token As AuthenticationToken, ByVal instance As InternalProduct) As Product
        ' Sends an InternalProduct but expects a Product back. The service decides what the copy
        ' contains.
        Dim results() As Object = Me.Invoke("Catalog_InternalProduct_ShallowCopy", New Object() {token, instance})
        ' Runs only when Invoke succeeded, and writes the returned token to the caller.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result passes through the cast, so callers must allow for a missing copy.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_InternalProduct_ShallowCopy(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the shallow-copy request with the token and product.
        Return Me.BeginInvoke("Catalog_InternalProduct_ShallowCopy", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_InternalProduct_ShallowCopy(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Product
        ' Blocks until the request finishes, and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token returned by the service replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the copied Product, or Nothing.
        Return CType(results(0),Product)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ShallowCopyAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct)
        ' Forwards with no user state, so UserState is Nothing in the completion event.
        Me.Catalog_InternalProduct_ShallowCopyAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_InternalProduct_ShallowCopyAsync(ByVal token As AuthenticationToken, ByVal instance As InternalProduct, ByVal userState As Object)
        ' Creates the shallow-copy completion delegate on first use and reuses it for later calls.
        If (Me.Catalog_InternalProduct_ShallowCopyOperationCompleted Is Nothing) Then
            ' Binds the private completion handler for this operation.
            Me.Catalog_InternalProduct_ShallowCopyOperationCompleted = AddressOf Me.OnCatalog_InternalProduct_ShallowCopyOperationCompleted
        End If
        ' Sends the token and product in blocking-call order and routes completion to the handler
        ' bound above.
        Me.InvokeAsync("Catalog_InternalProduct_ShallowCopy", New Object() {token, instance}, Me.Catalog_InternalProduct_ShallowCopyOperationCompleted, userState)
    End Sub
    
End Class
