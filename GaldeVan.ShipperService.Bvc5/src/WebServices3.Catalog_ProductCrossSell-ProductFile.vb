' Client-side SOAP proxy operations that link cross-sell products and read and write product file
' records on a remote catalog service, each reachable in up to three forms built on the
' SoapHttpClientProtocol base class. The blocking form passes its arguments to Invoke, copies the
' token returned in the response into the caller's ByRef variable, and returns the typed result.
' The Begin/End pair splits that same call around an IAsyncResult, and the token comes back only
' when End runs. The event-based form calls InvokeAsync with a completion delegate that is created
' lazily and kept in a field. Its handler wraps the base class's InvokeCompletedEventArgs in an
' operation-specific args type and raises the matching Completed event. The name string given to
' Invoke, BeginInvoke and InvokeAsync must equal the name of the attributed proxy method, because
' the base class finds the message layout through that method.
Imports System.ComponentModel
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Imports GaldeVan.ShipperService.Bvc5

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductCrossSell_Insert_MultipleAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal items() As Product, ByVal descriptionOverrides() As String, ByVal userState As Object)
        ' The delegate is built on first use and stored in a per-operation field, so later calls
        ' reuse it, and completions of this operation route only to its own handler.
        If (Me.Catalog_ProductCrossSell_Insert_MultipleOperationCompleted Is Nothing) Then
            Me.Catalog_ProductCrossSell_Insert_MultipleOperationCompleted = AddressOf Me.OnCatalog_ProductCrossSell_Insert_MultipleOperationCompleted
        End If
        ' The values are serialized by position against the proxy method's parameters, so the
        ' array order token, productId, items, descriptionOverrides must match that signature.
        ' Since token is ByVal here, the refreshed token reaches the caller only inside the
        ' completed event's results.
        Me.InvokeAsync("Catalog_ProductCrossSell_Insert_Multiple", New Object() {token, productId, items, descriptionOverrides}, Me.Catalog_ProductCrossSell_Insert_MultipleOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class calls this when the asynchronous call ends; arg carries the response values,
    ''' any exception, the cancelled flag and the caller's userState.
    ''' </summary>
    Private Sub OnCatalog_ProductCrossSell_Insert_MultipleOperationCompleted(ByVal arg As Object)
        ' Visual Basic keeps an event's subscribers in a hidden field named after the event with
        ' an Event suffix. When it is Nothing, the outcome, including any error, is dropped, so a
        ' handler must be attached before calling the Async method.
        If (Not (Me.Catalog_ProductCrossSell_Insert_MultipleCompletedEvent) Is Nothing) Then
            ' Callbacks given to InvokeAsync receive InvokeCompletedEventArgs, which is why this
            ' cast holds.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same array a synchronous Invoke returns, with the return value at 0
            ' and the token at 1. Error is set instead when the call failed, and Cancelled is set
            ' when it was cancelled.
            RaiseEvent Catalog_ProductCrossSell_Insert_MultipleCompleted(Me, New Catalog_ProductCrossSell_Insert_MultipleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductCrossSell_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductCrossSell_Insert(ByRef token As AuthenticationToken, ByVal item As ProductCrossSell) As Boolean
        ' Invoke builds a wrapped literal SOAP request and blocks until the reply arrives. It
        ' returns the return value first, then each ByRef parameter in declaration order. A SOAP
        ' fault or transport error is thrown here, before token is reassigned, so the caller's
        ' token stays as it was on failure.
        Dim results() As Object = Me.Invoke("Catalog_ProductCrossSell_Insert", New Object() {token, item})
        ' Index 1 is the token echoed back by the service; assigning it to the ByRef parameter
        ' lets the caller pass the renewed token to its next call.
        token = CType(results(1),AuthenticationToken)
        ' CType of Nothing to Boolean yields False in Visual Basic, so a missing return value
        ' reads the same as a reported failure.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductCrossSell_Insert(ByVal token As AuthenticationToken, ByVal item As ProductCrossSell, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke sends the same request and returns at once. callback runs when the reply is
        ' in, and asyncState comes back through the IAsyncResult; neither is part of the SOAP
        ' message, and the caller's token is not touched here.
        Return Me.BeginInvoke("Catalog_ProductCrossSell_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductCrossSell_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call is still running and rethrows any failure from it. It must
        ' get the IAsyncResult from the matching Begin method, since the array is unpacked with
        ' this operation's layout.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token becomes visible to the caller only at this point.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductCrossSell_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductCrossSell)
        ' Nothing as userState leaves the completion event with no state to tell this call apart
        ' from other calls still outstanding.
        Me.Catalog_ProductCrossSell_InsertAsync(token, item, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductCrossSell_InsertAsync(ByVal token As AuthenticationToken, ByVal item As ProductCrossSell, ByVal userState As Object)
        ' Same lazy setup as the other Async methods, keyed to the single-insert operation's own
        ' field and handler.
        If (Me.Catalog_ProductCrossSell_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductCrossSell_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductCrossSell_InsertOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context, so in a UI or ASP.NET context
        ' the completion handler is posted back to that context. The base class tracks calls in
        ' flight by userState, so a non-null userState must differ between calls that overlap.
        Me.InvokeAsync("Catalog_ProductCrossSell_Insert", New Object() {token, item}, Me.Catalog_ProductCrossSell_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductCrossSell_InsertOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the completed single insert, success or failure, goes unnoticed.
        If (Not (Me.Catalog_ProductCrossSell_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers read the outcome from the typed args; Error and Cancelled must be
            ' checked before using the Boolean result.
            RaiseEvent Catalog_ProductCrossSell_InsertCompleted(Me, New Catalog_ProductCrossSell_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductCrossSell_DeleteByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductCrossSell_DeleteByProductId(ByRef token As AuthenticationToken, ByVal productId As String) As Boolean
        ' The argument array, the Begin array, the Async array and the token index must all change
        ' together if this signature changes. Otherwise the values serialize into the wrong
        ' elements or the token is read from the wrong slot.
        Dim results() As Object = Me.Invoke("Catalog_ProductCrossSell_DeleteByProductId", New Object() {token, productId})
        ' The token is written back only after Invoke returned normally, the same as in the other
        ' synchronous calls.
        token = CType(results(1),AuthenticationToken)
        ' True or False is the service's own report for the delete; an absent value becomes False
        ' through the cast.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductCrossSell_DeleteByProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin array lists token and productId in the same order as the synchronous call.
        Return Me.BeginInvoke("Catalog_ProductCrossSell_DeleteByProductId", New Object() {token, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductCrossSell_DeleteByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Failures from the delete surface here rather than from
        ' BeginCatalog_ProductCrossSell_DeleteByProductId.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductCrossSell_DeleteByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String)
        ' Forwards with no userState, so the Completed event cannot tell overlapping delete calls
        ' apart.
        Me.Catalog_ProductCrossSell_DeleteByProductIdAsync(token, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductCrossSell_DeleteByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal userState As Object)
        ' The delete operation keeps its own completion delegate, created once here.
        If (Me.Catalog_ProductCrossSell_DeleteByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductCrossSell_DeleteByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductCrossSell_DeleteByProductIdOperationCompleted
        End If
        ' productId is sent as given; the token passed ByVal is refreshed only inside the event
        ' results.
        Me.InvokeAsync("Catalog_ProductCrossSell_DeleteByProductId", New Object() {token, productId}, Me.Catalog_ProductCrossSell_DeleteByProductIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductCrossSell_DeleteByProductIdOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before building the args, so no args object is allocated when
        ' nobody listens.
        If (Not (Me.Catalog_ProductCrossSell_DeleteByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results here is the raw response array of the delete call, wrapped for typed access
            ' by the subscriber.
            RaiseEvent Catalog_ProductCrossSell_DeleteByProductIdCompleted(Me, New Catalog_ProductCrossSell_DeleteByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductFile
        ' This finder returns a single record. When the reply carries no ProductFile, results(0)
        ' is Nothing and CType passes it through, so callers must check for Nothing before use.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_FindByBvin", New Object() {token, bvin})
        ' Same token handling as the cross-sell calls: renewed only on a normal return.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductFile)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' bvin and token are the whole message; the IAsyncResult returned is what
        ' EndCatalog_ProductFile_FindByBvin needs.
        Return Me.BeginInvoke("Catalog_ProductFile_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFile
        ' Blocks until the lookup ends if it has not yet, then rethrows its failure or unpacks its
        ' values.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result passes through the cast unchanged, as in the blocking form.
        Return CType(results(0),ProductFile)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Stateless overload for the single-record lookup.
        Me.Catalog_ProductFile_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The lookup's completion delegate is shared by all its Async calls once created.
        If (Me.Catalog_ProductFile_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductFile_FindByBvinOperationCompleted
        End If
        ' The call returns immediately; the ProductFile arrives later in the event args, not
        ' through a return value.
        Me.InvokeAsync("Catalog_ProductFile_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductFile_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductFile_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args expose the record found; a Nothing result is still a successful call,
            ' distinct from Error being set.
            RaiseEvent Catalog_ProductFile_FindByBvinCompleted(Me, New Catalog_ProductFile_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_FindByBvinAndProductBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_FindByBvinAndProductBvin(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal ProductBvin As String) As ProductFile
        ' Both identifiers are strings sent in the order bvin, ProductBvin. Swapping them would
        ' still serialize without error but query the wrong pair.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_FindByBvinAndProductBvin", New Object() {token, bvin, ProductBvin})
        token = CType(results(1),AuthenticationToken)
        ' As with FindByBvin, the result may be Nothing and needs a check.
        Return CType(results(0),ProductFile)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_FindByBvinAndProductBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ProductBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin array keeps the same bvin, ProductBvin order as the blocking call.
        Return Me.BeginInvoke("Catalog_ProductFile_FindByBvinAndProductBvin", New Object() {token, bvin, ProductBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_FindByBvinAndProductBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFile
        ' Pairs only with the IAsyncResult from BeginCatalog_ProductFile_FindByBvinAndProductBvin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductFile)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByBvinAndProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ProductBvin As String)
        ' Forwards both identifiers unchanged with no userState.
        Me.Catalog_ProductFile_FindByBvinAndProductBvinAsync(token, bvin, ProductBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByBvinAndProductBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal ProductBvin As String, ByVal userState As Object)
        ' Per-operation delegate, created on the first Async call and reused after.
        If (Me.Catalog_ProductFile_FindByBvinAndProductBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_FindByBvinAndProductBvinOperationCompleted = AddressOf Me.OnCatalog_ProductFile_FindByBvinAndProductBvinOperationCompleted
        End If
        ' The three-value array mirrors the blocking call; a mismatch would shift ProductBvin into
        ' the wrong element.
        Me.InvokeAsync("Catalog_ProductFile_FindByBvinAndProductBvin", New Object() {token, bvin, ProductBvin}, Me.Catalog_ProductFile_FindByBvinAndProductBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductFile_FindByBvinAndProductBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_FindByBvinAndProductBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args give subscribers the single record, or Nothing, from the response.
            RaiseEvent Catalog_ProductFile_FindByBvinAndProductBvinCompleted(Me, New Catalog_ProductFile_FindByBvinAndProductBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_FindByProductId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_FindByProductId(ByRef token As AuthenticationToken, ByVal productId As String) As ProductFile()
        ' The cast keeps whatever array the deserializer produced, which can be Nothing, so
        ' callers iterating it should guard against Nothing as well as zero length.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_FindByProductId", New Object() {token, productId})
        token = CType(results(1),AuthenticationToken)
        ' The array object itself is returned; no copy or filtering happens in the proxy.
        Return CType(results(0),ProductFile())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_FindByProductId(ByVal token As AuthenticationToken, ByVal productId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the by-product lookup; the array result and token come back only through the
        ' matching End call.
        Return Me.BeginInvoke("Catalog_ProductFile_FindByProductId", New Object() {token, productId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_FindByProductId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductFile()
        ' Failures of the by-product lookup are rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Nothing-or-empty caveat as the blocking form.
        Return CType(results(0),ProductFile())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String)
        ' Stateless overload for the by-product lookup.
        Me.Catalog_ProductFile_FindByProductIdAsync(token, productId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByProductIdAsync(ByVal token As AuthenticationToken, ByVal productId As String, ByVal userState As Object)
        ' The by-product lookup keeps its own completion delegate.
        If (Me.Catalog_ProductFile_FindByProductIdOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_FindByProductIdOperationCompleted = AddressOf Me.OnCatalog_ProductFile_FindByProductIdOperationCompleted
        End If
        ' The ProductFile array reaches the caller through the Completed event's args.
        Me.InvokeAsync("Catalog_ProductFile_FindByProductId", New Object() {token, productId}, Me.Catalog_ProductFile_FindByProductIdOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductFile_FindByProductIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_FindByProductIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results(0) is the array as deserialized and may be Nothing.
            RaiseEvent Catalog_ProductFile_FindByProductIdCompleted(Me, New Catalog_ProductFile_FindByProductIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_FindByFileNameAndDescription", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_FindByFileNameAndDescription(ByRef token As AuthenticationToken, ByVal fileName As String, ByVal shortDescription As String) As String()
        ' Unlike the other finders, this one yields strings rather than ProductFile records,
        ' matched on fileName and shortDescription. The strings are whatever the service returns.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_FindByFileNameAndDescription", New Object() {token, fileName, shortDescription})
        token = CType(results(1),AuthenticationToken)
        ' Can be Nothing or empty, like the by-product lookup, so both cases need handling.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_FindByFileNameAndDescription(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal shortDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' fileName and shortDescription keep their order from the blocking call; both are strings,
        ' so swapping them would go unnoticed at compile time.
        Return Me.BeginInvoke("Catalog_ProductFile_FindByFileNameAndDescription", New Object() {token, fileName, shortDescription}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_FindByFileNameAndDescription(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Rethrows any failure of the name-and-description search.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByFileNameAndDescriptionAsync(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal shortDescription As String)
        ' Stateless overload for the name-and-description search.
        Me.Catalog_ProductFile_FindByFileNameAndDescriptionAsync(token, fileName, shortDescription, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_FindByFileNameAndDescriptionAsync(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal shortDescription As String, ByVal userState As Object)
        ' The search keeps its own completion delegate.
        If (Me.Catalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted = AddressOf Me.OnCatalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted
        End If
        ' Three values are sent in the same order as the synchronous form.
        Me.InvokeAsync("Catalog_ProductFile_FindByFileNameAndDescription", New Object() {token, fileName, shortDescription}, Me.Catalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductFile_FindByFileNameAndDescriptionOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string array from the reply, or Nothing, reaches subscribers through the typed
            ' args.
            RaiseEvent Catalog_ProductFile_FindByFileNameAndDescriptionCompleted(Me, New Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_Insert(ByRef token As AuthenticationToken, ByVal f As ProductFile) As Boolean
        ' f is ByVal and not part of the response array, so values the service assigns while
        ' inserting, such as identifiers, are not copied back into the caller's object. The
        ' Boolean is the only outcome reported.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_Insert", New Object() {token, f})
        token = CType(results(1),AuthenticationToken)
        ' An absent value becomes False, the same as a refused insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_Insert(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The ProductFile is serialized when the request is built, and only the Boolean and token
        ' return through End.
        Return Me.BeginInvoke("Catalog_ProductFile_Insert", New Object() {token, f}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Insert failures surface here, not at BeginCatalog_ProductFile_Insert.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_InsertAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile)
        ' Stateless overload for the file insert.
        Me.Catalog_ProductFile_InsertAsync(token, f, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_InsertAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal userState As Object)
        ' The file insert keeps its own completion delegate.
        If (Me.Catalog_ProductFile_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductFile_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductFile_InsertOperationCompleted
        End If
        ' The whole ProductFile travels in the request; the result arrives through the Completed
        ' event.
        Me.InvokeAsync("Catalog_ProductFile_Insert", New Object() {token, f}, Me.Catalog_ProductFile_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductFile_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductFile_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers get the Boolean from results(0) through the typed args, once Error and
            ' Cancelled are checked.
            RaiseEvent Catalog_ProductFile_InsertCompleted(Me, New Catalog_ProductFile_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductFile_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Catalog_ProductFile_Update(ByRef token As AuthenticationToken, ByVal f As ProductFile) As Boolean
        ' Update has the same shape as Insert: the Boolean is the service's answer, and the local
        ' f is not changed by anything in the reply.
        Dim results() As Object = Me.Invoke("Catalog_ProductFile_Update", New Object() {token, f})
        token = CType(results(1),AuthenticationToken)
        ' False covers both a refused update and a missing return value.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductFile_Update(ByVal token As AuthenticationToken, ByVal f As ProductFile, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The same two values in the same order as the blocking update.
        Return Me.BeginInvoke("Catalog_ProductFile_Update", New Object() {token, f}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductFile_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the update if needed and rethrows its failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result of the asynchronous update, read from index 0 as in the blocking
        ' form.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductFile_UpdateAsync(ByVal token As AuthenticationToken, ByVal f As ProductFile)
        ' Forwards the token and ProductFile with Nothing as userState to the overload that takes
        ' one.
        Me.Catalog_ProductFile_UpdateAsync(token, f, Nothing)
    End Sub
    
End Class
