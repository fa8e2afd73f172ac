' Client-side SOAP proxy calls for catalog product and product-choice operations. Each request is
' sent document/literal wrapped, and each reply is a Boolean, except the choice-type list, which
' is a String array. Every operation has three shapes that share one wire call: a blocking method
' built on Invoke, a Begin/End pair built on BeginInvoke and EndInvoke, and an event-based Async
' method built on InvokeAsync whose completion handler raises a Completed event. The
' authentication token travels both ways: it goes out as the first parameter, and the server's
' copy comes back as the second result slot, which the blocking and End methods write into the
' caller's ByRef token. A Begin call must be finished by the End method of the same operation so
' the result array matches its casts.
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
    ''' Both CopyValueToChildren overloads share one .NET name, so MessageName gives this one its
    ''' own message name. Its SOAP action and request and response element names end in String,
    ''' which tells the service which value type the wrapped request carries.
    ''' </summary>
    <System.Web.Services.WebMethodAttribute(MessageName:="Catalog_Product_CopyValueToChildren1"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_CopyVa"& _ 
        "lueToChildrenString", RequestElementName:="Catalog_Product_CopyValueToChildrenString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseElementName:="Catalog_Product_CopyValueToChildrenStringResponse", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Catalog_Product_CopyValueToChildren(ByRef token As AuthenticationToken, ByVal instance As Product, ByVal value As String, ByVal ProductProperty As CopyableProductProperties) As <System.Xml.Serialization.XmlElementAttribute("Catalog_Product_CopyValueToChildrenStringResult")> Boolean
        ' Invoke finds the operation by the message name passed here, not by the .NET method name,
        ' so this string must stay equal to the MessageName above. The array is matched to the
        ' declared parameters by position, so its order must follow the signature. Invoke blocks
        ' until the reply arrives and throws on a SOAP fault or transport error.
        Dim results() As Object = Me.Invoke("Catalog_Product_CopyValueToChildren1", New Object() {token, instance, value, ProductProperty})
        ' Slot 1 holds the token echoed by the server for the ByRef parameter, and slot 0 holds
        ' the return value. This assignment comes after Invoke, so a faulted call throws first and
        ' leaves the caller's token as it was.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same String-valued call without blocking. The token is ByVal here because the
    ''' refreshed copy can only be read back through EndCatalog_Product_CopyValueToChildren1. The
    ''' callback runs when the reply arrives, and asyncState is exposed on the returned
    ''' IAsyncResult.
    ''' </summary>
    Public Function BeginCatalog_Product_CopyValueToChildren1(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As String, ByVal ProductProperty As CopyableProductProperties, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Product_CopyValueToChildren1", New Object() {token, instance, value, ProductProperty}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from the matching Begin method. EndInvoke waits if the call is
    ''' still running, rethrows any fault, and returns the same two-slot array as Invoke, so the
    ''' token and result are unpacked exactly as in the blocking call.
    ''' </summary>
    Public Function EndCatalog_Product_CopyValueToChildren1(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the event-based call with Nothing as user state, so handlers cannot tell overlapping
    ''' calls of this operation apart by UserState.
    ''' </summary>
    Public Overloads Sub Catalog_Product_CopyValueToChildren1Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As String, ByVal ProductProperty As CopyableProductProperties)
        Me.Catalog_Product_CopyValueToChildren1Async(token, instance, value, ProductProperty, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_Product_CopyValueToChildren1Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As String, ByVal ProductProperty As CopyableProductProperties, ByVal userState As Object)
        ' The completion delegate is created on the first async call and kept for later ones, so
        ' every call of this operation reuses one delegate.
        If (Me.Catalog_Product_CopyValueToChildren1OperationCompleted Is Nothing) Then
            Me.Catalog_Product_CopyValueToChildren1OperationCompleted = AddressOf Me.OnCatalog_Product_CopyValueToChildren1OperationCompleted
        End If
        ' InvokeAsync returns at once. When the call finishes, the cached delegate receives an
        ' InvokeCompletedEventArgs on the synchronization context captured at the call, such as a
        ' UI thread, where one exists. The token is ByVal here, so its server copy reaches
        ' handlers only inside the forwarded Results array.
        Me.InvokeAsync("Catalog_Product_CopyValueToChildren1", New Object() {token, instance, value, ProductProperty}, Me.Catalog_Product_CopyValueToChildren1OperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_CopyValueToChildren1OperationCompleted(ByVal arg As Object)
        ' Reads the event's hidden backing field, which is Nothing while no handler is attached.
        ' With no subscribers the result is dropped without a cast or a new event-args object.
        If (Not (Me.Catalog_Product_CopyValueToChildren1CompletedEvent) Is Nothing) Then
            ' The argument is typed Object because it arrives through a SendOrPostCallback, and
            ' InvokeAsync passes an InvokeCompletedEventArgs into it.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged, so handlers should
            ' check Error and Cancelled before reading results from a failed or cancelled call.
            RaiseEvent Catalog_Product_CopyValueToChildren1Completed(Me, New Catalog_Product_CopyValueToChildren1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Boolean counterpart of the overload above. The MessageName ending in 2 and the element names
    ''' ending in Boolean make the service read value as a Boolean rather than a String. Which
    ''' overload runs is picked at compile time from the type of the value argument.
    ''' </summary>
    <System.Web.Services.WebMethodAttribute(MessageName:="Catalog_Product_CopyValueToChildren2"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_CopyVa"& _ 
        "lueToChildrenBoolean", RequestElementName:="Catalog_Product_CopyValueToChildrenBoolean", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseElementName:="Catalog_Product_CopyValueToChildrenBooleanResponse", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Catalog_Product_CopyValueToChildren(ByRef token As AuthenticationToken, ByVal instance As Product, ByVal value As Boolean, ByVal ProductProperty As CopyableProductProperties) As <System.Xml.Serialization.XmlElementAttribute("Catalog_Product_CopyValueToChildrenBooleanResult")> Boolean
        ' The message name here selects the Boolean binding. Passing the String overload's name
        ' instead would send the value under the wrong request element.
        Dim results() As Object = Me.Invoke("Catalog_Product_CopyValueToChildren2", New Object() {token, instance, value, ProductProperty})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The two End methods have identical signatures and so cannot be overloads, which is why the
    ''' message number is part of the Begin and End names. A call started here must be finished with
    ''' EndCatalog_Product_CopyValueToChildren2.
    ''' </summary>
    Public Function BeginCatalog_Product_CopyValueToChildren2(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Boolean, ByVal ProductProperty As CopyableProductProperties, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Product_CopyValueToChildren2", New Object() {token, instance, value, ProductProperty}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Slot 0 is cast to Boolean as the return value, not the copied value, so this result is the
    ''' service's reply for the whole copy request.
    ''' </summary>
    Public Function EndCatalog_Product_CopyValueToChildren2(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_Product_CopyValueToChildren2Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Boolean, ByVal ProductProperty As CopyableProductProperties)
        Me.Catalog_Product_CopyValueToChildren2Async(token, instance, value, ProductProperty, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses its own cached delegate and Completed event, separate from the String overload's, so
    ''' handlers of one overload never receive the other's results.
    ''' </summary>
    Public Overloads Sub Catalog_Product_CopyValueToChildren2Async(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal value As Boolean, ByVal ProductProperty As CopyableProductProperties, ByVal userState As Object)
        If (Me.Catalog_Product_CopyValueToChildren2OperationCompleted Is Nothing) Then
            Me.Catalog_Product_CopyValueToChildren2OperationCompleted = AddressOf Me.OnCatalog_Product_CopyValueToChildren2OperationCompleted
        End If
        Me.InvokeAsync("Catalog_Product_CopyValueToChildren2", New Object() {token, instance, value, ProductProperty}, Me.Catalog_Product_CopyValueToChildren2OperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_CopyValueToChildren2OperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Product_CopyValueToChildren2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_CopyValueToChildren2Completed(Me, New Catalog_Product_CopyValueToChildren2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Commit has no .NET overload, so no MessageName is set. The method name itself is the message
    ''' name given to Invoke and the default request and response element name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_Commi"& _ 
        "t", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_Commit(ByRef token As AuthenticationToken, ByVal instance As Product) As Boolean
        ' Only the token and the product go in the request. The product travels as a serialized
        ' copy, so any change the service makes to it does not appear in the caller's local
        ' instance; only the token is written back.
        Dim results() As Object = Me.Invoke("Catalog_Product_Commit", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' callback may be Nothing, in which case the caller collects the outcome by calling
    ''' EndCatalog_Product_Commit, which blocks until the reply is in.
    ''' </summary>
    Public Function BeginCatalog_Product_Commit(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Product_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Mirrors Catalog_Product_Commit: the Boolean comes from slot 0, and the refreshed token from
    ''' slot 1 replaces the caller's variable.
    ''' </summary>
    Public Function EndCatalog_Product_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_Product_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As Product)
        Me.Catalog_Product_CommitAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_Product_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal userState As Object)
        ' Lazily created once and then reused, like the copy operations' delegates, with one
        ' cached delegate per operation so completions are never routed to another operation's
        ' event.
        If (Me.Catalog_Product_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_Product_CommitOperationCompleted = AddressOf Me.OnCatalog_Product_CommitOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Product_Commit", New Object() {token, instance}, Me.Catalog_Product_CommitOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_CommitOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the Commit result, including any error, is discarded here
        ' without being surfaced.
        If (Not (Me.Catalog_Product_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_CommitCompleted(Me, New Catalog_Product_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wire pattern as Commit: a token and a product go out, and a Boolean plus the echoed
    ''' token come back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Product_MarkA"& _ 
        "sDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Product_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As Product) As Boolean
        ' The product is identified to the service only by its serialized contents, so the
        ' instance must carry whatever fields the service uses to find the stored record.
        Dim results() As Object = Me.Invoke("Catalog_Product_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_Product_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Product_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Casting slot 0 to Boolean succeeds only for a result started by
    ''' BeginCatalog_Product_MarkAsDeleted, or by another Begin method that also returns a Boolean.
    ''' </summary>
    Public Function EndCatalog_Product_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_Product_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As Product)
        Me.Catalog_Product_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_Product_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As Product, ByVal userState As Object)
        ' Cached separately from Commit's delegate even though both take the same parameters,
        ' because each routes to its own Completed event.
        If (Me.Catalog_Product_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_Product_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_Product_MarkAsDeletedOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Product_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_Product_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_Product_MarkAsDeletedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Product_MarkAsDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Product_MarkAsDeletedCompleted(Me, New Catalog_Product_MarkAsDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends two ProductChoice instances and returns the service's Boolean comparison of them. Both
    ''' are serialized in full, so the comparison runs on server-side copies and reference identity
    ''' on the client plays no part.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice_"& _ 
        "Equals1", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_Equals1(ByRef token As AuthenticationToken, ByVal instance As ProductChoice, ByVal other As ProductChoice) As Boolean
        ' The array order is token, instance, other, matching the declared parameters. Swapping
        ' instance and other would swap them on the wire as well.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_Equals1", New Object() {token, instance, other})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductChoice_Equals1(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal other As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoice_Equals1", New Object() {token, instance, other}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' No ByRef ProductChoice parameters exist, so the only value written back besides the result
    ''' is the token.
    ''' </summary>
    Public Function EndCatalog_ProductChoice_Equals1(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_ProductChoice_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal other As ProductChoice)
        Me.Catalog_ProductChoice_Equals1Async(token, instance, other, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoice_Equals1Async(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal other As ProductChoice, ByVal userState As Object)
        If (Me.Catalog_ProductChoice_Equals1OperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_Equals1OperationCompleted = AddressOf Me.OnCatalog_ProductChoice_Equals1OperationCompleted
        End If
        ' The two choices are captured into the parameter array when this line runs, and
        ' InvokeAsync serializes them from that array.
        Me.InvokeAsync("Catalog_ProductChoice_Equals1", New Object() {token, instance, other}, Me.Catalog_ProductChoice_Equals1OperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_Equals1OperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoice_Equals1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_Equals1Completed(Me, New Catalog_ProductChoice_Equals1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards an item-inserted notification to the service. The owning choice, the array of
    ''' options acting as sender, and the typed event arguments are all serialized into one request,
    ''' and a Boolean plus the echoed token come back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice_"& _ 
        "ItemInserted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_ItemInserted(ByRef token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemInsertedEventArgsOfProductChoiceOption) As Boolean
        ' sender is passed as an array of ProductChoiceOption, so the whole option list is sent
        ' each time, not just the inserted item.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_ItemInserted", New Object() {token, instance, sender, args})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductChoice_ItemInserted(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemInsertedEventArgsOfProductChoiceOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoice_ItemInserted", New Object() {token, instance, sender, args}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the Boolean in slot 0 after restoring the token, in the same order as the blocking
    ''' call, so a cast failure on slot 0 happens after the token is already updated.
    ''' </summary>
    Public Function EndCatalog_ProductChoice_ItemInserted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_ProductChoice_ItemInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemInsertedEventArgsOfProductChoiceOption)
        Me.Catalog_ProductChoice_ItemInsertedAsync(token, instance, sender, args, Nothing)
    End Sub
    
    Public Overloads Sub Catalog_ProductChoice_ItemInsertedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemInsertedEventArgsOfProductChoiceOption, ByVal userState As Object)
        If (Me.Catalog_ProductChoice_ItemInsertedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_ItemInsertedOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_ItemInsertedOperationCompleted
        End If
        ' The same four values as the blocking call go into the array in declaration order,
        ' followed by the cached delegate and the caller's user state.
        Me.InvokeAsync("Catalog_ProductChoice_ItemInserted", New Object() {token, instance, sender, args}, Me.Catalog_ProductChoice_ItemInsertedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_ItemInsertedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoice_ItemInsertedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_ItemInsertedCompleted(Me, New Catalog_ProductChoice_ItemInsertedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Counterpart of ItemInserted for removals. The request differs only in carrying deleted-item
    ''' event arguments, under its own SOAP action and element names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice_"& _ 
        "ItemDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_ItemDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemDeletedEventArgsOfProductChoiceOption) As Boolean
        ' As with ItemInserted, the full option array is serialized, so large option lists make
        ' every notification proportionally larger.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_ItemDeleted", New Object() {token, instance, sender, args})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductChoice_ItemDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemDeletedEventArgsOfProductChoiceOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoice_ItemDeleted", New Object() {token, instance, sender, args}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductChoice_ItemDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Catalog_ProductChoice_ItemDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemDeletedEventArgsOfProductChoiceOption)
        Me.Catalog_ProductChoice_ItemDeletedAsync(token, instance, sender, args, Nothing)
    End Sub
    
    ''' <summary>
    ''' Cached delegate and event are specific to ItemDeleted, so insert and delete completions stay
    ''' on separate events even when both are in flight.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoice_ItemDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal sender() As ProductChoiceOption, ByVal args As ItemDeletedEventArgsOfProductChoiceOption, ByVal userState As Object)
        If (Me.Catalog_ProductChoice_ItemDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_ItemDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_ItemDeletedOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductChoice_ItemDeleted", New Object() {token, instance, sender, args}, Me.Catalog_ProductChoice_ItemDeletedOperationCompleted, userState)
    End Sub
    
    Private Sub OnCatalog_ProductChoice_ItemDeletedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoice_ItemDeletedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_ProductChoice_ItemDeletedCompleted(Me, New Catalog_ProductChoice_ItemDeletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only call here that returns an array. It sends just the token and gets back the
    ''' service's list of product choice type names as strings.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice_"& _ 
        "GetProductChoiceTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_GetProductChoiceTypes(ByRef token As AuthenticationToken) As String()
        ' Even with a single request parameter, the result array has two slots, because the ByRef
        ' token is echoed back after the return value.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_GetProductChoiceTypes", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast yields the deserialized String array. An empty list and a missing array can
        ' come back differently, so callers should handle Nothing before iterating.
        Return CType(results(0),String())
    End Function
    
    Public Function BeginCatalog_ProductChoice_GetProductChoiceTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductChoice_GetProductChoiceTypes", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same two slots as the blocking call. Casting slot 0 to String() fails at run
    ''' time if the IAsyncResult came from a Begin method of a Boolean-returning operation.
    ''' </summary>
    Public Function EndCatalog_ProductChoice_GetProductChoiceTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Starts the event-based fetch with Nothing as user state by forwarding to the overload that
    ''' takes a userState argument.
    ''' </summary>
    Public Overloads Sub Catalog_ProductChoice_GetProductChoiceTypesAsync(ByVal token As AuthenticationToken)
        Me.Catalog_ProductChoice_GetProductChoiceTypesAsync(token, Nothing)
    End Sub
    
End Class
