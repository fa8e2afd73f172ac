' Wraps remote event-log and search-query operations of a SOAP web service as client calls on this
' proxy class. Each operation comes in up to three forms: a blocking call through Invoke, a
' Begin/End pair built on BeginInvoke and EndInvoke, and an event-based form that runs InvokeAsync
' and reports back through a private completion handler and a public Completed event. Every
' request sends an AuthenticationToken first. The service's copy of that token comes back as the
' second element of the result array, and the blocking and End forms copy it into the caller's
' ByRef variable. The event-based forms share per-operation delegate fields that are filled on
' first use and then reused, and each End method needs the IAsyncResult returned by its own Begin
' method.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Function BeginMetrics_EventLog_Insert(ByVal token As AuthenticationToken, ByVal e As EventLogEntry, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The operation name must match a SOAP-attributed method of this class, because the
        ' protocol reads the action and namespaces from that method. The array order, token then
        ' entry, must match that method's parameter order. Control returns at once, and callback,
        ' if given, runs when the response arrives.
        Return Me.BeginInvoke("Metrics_EventLog_Insert", New Object() {token, e}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_EventLog_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the call is still running and rethrows any fault or transport error,
        ' so the token below is only replaced after a successful call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the ByRef token the service sent back, and index 0 is always the return
        ' value. Writing it into the caller's variable means the next call sends the refreshed
        ' token.
        token = CType(results(1),AuthenticationToken)
        ' Under Option Strict Off, CType converts the Object at run time; a Nothing result would
        ' become False here rather than raise an error.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_InsertAsync(ByVal token As AuthenticationToken, ByVal e As EventLogEntry)
        ' Passes Nothing as userState, so the Completed event reports Nothing in UserState and
        ' cannot tell this call apart from other calls made without state.
        Me.Metrics_EventLog_InsertAsync(token, e, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_InsertAsync(ByVal token As AuthenticationToken, ByVal e As EventLogEntry, ByVal userState As Object)
        ' The delegate field is assigned only the first time, so every later call of this
        ' operation on the same proxy instance reuses one handler.
        If (Me.Metrics_EventLog_InsertOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_InsertOperationCompleted = AddressOf Me.OnMetrics_EventLog_InsertOperationCompleted
        End If
        ' InvokeAsync returns immediately and later calls the cached delegate with an
        ' InvokeCompletedEventArgs. Because token is ByVal in this form, the caller's variable is
        ' not updated; the returned token travels only in the completion results.
        Me.InvokeAsync("Metrics_EventLog_Insert", New Object() {token, e}, Me.Metrics_EventLog_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the untyped framework callback into the typed Metrics_EventLog_InsertCompleted event.
    ''' </summary>
    Private Sub OnMetrics_EventLog_InsertOperationCompleted(ByVal arg As Object)
        ' Metrics_EventLog_InsertCompletedEvent is the backing field Visual Basic creates for the
        ' event, and it is Nothing while no handler is attached. In that case the outcome,
        ' including any error, is discarded.
        If (Not (Me.Metrics_EventLog_InsertCompletedEvent) Is Nothing) Then
            ' The argument comes from InvokeAsync, which hands this handler an
            ' InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged, so a handler should
            ' check Error and Cancelled before reading results.
            RaiseEvent Metrics_EventLog_InsertCompleted(Me, New Metrics_EventLog_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_Delet"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Blocks until the reply is parsed. A SOAP fault surfaces as a SoapException before
        ' results are read, which leaves the caller's token as it was. bvin is sent as given, with
        ' no local check for Nothing or empty.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_Delete", New Object() {token, bvin})
        ' Element 1 is the token the service echoed back for the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        ' The True or False comes from the service as is; the proxy adds no meaning of its own.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_EventLog_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same request body as the blocking Delete, token then bvin. The result and the
        ' refreshed token are read later by EndMetrics_EventLog_Delete.
        Return Me.BeginInvoke("Metrics_EventLog_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_EventLog_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Pass the IAsyncResult from BeginMetrics_EventLog_Delete. EndInvoke waits for completion
        ' and rethrows any error raised by the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' A shorter overload that supplies Nothing as userState and defers to the three-argument
        ' form.
        Me.Metrics_EventLog_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Checked on every call but assigned only on the first, so all delete calls on this
        ' instance share one handler delegate.
        If (Me.Metrics_EventLog_DeleteOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_DeleteOperationCompleted = AddressOf Me.OnMetrics_EventLog_DeleteOperationCompleted
        End If
        ' userState is carried through InvokeAsync into the Completed event's UserState, which
        ' lets a handler match each completion to its own call when several deletes run at once.
        Me.InvokeAsync("Metrics_EventLog_Delete", New Object() {token, bvin}, Me.Metrics_EventLog_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Metrics_EventLog_DeleteCompleted only when a handler is attached, in the same way as
    ''' the Insert handler.
    ''' </summary>
    Private Sub OnMetrics_EventLog_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_EventLog_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed event args wrap the raw Results array, so element 0 holds the Boolean and
            ' element 1 holds the returned token, as in the blocking form.
            RaiseEvent Metrics_EventLog_DeleteCompleted(Me, New Metrics_EventLog_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_Delet"& _ 
        "eAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_DeleteAll(ByRef token As AuthenticationToken) As Boolean
        ' DeleteAll takes only the token, so the argument array has one element. The result array
        ' still has two: the return value, then the token.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_DeleteAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' As with Delete, the Boolean is whatever the service reports; a Nothing reply would
        ' convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_EventLog_DeleteAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends a one-element argument array holding just the token. The callback and asyncState
        ' are passed straight through to BeginInvoke.
        Return Me.BeginInvoke("Metrics_EventLog_DeleteAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_EventLog_DeleteAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Reads the same two-element result as the blocking DeleteAll. An error from the remote
        ' call is rethrown here instead of at Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_DeleteAllAsync(ByVal token As AuthenticationToken)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_EventLog_DeleteAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_DeleteAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Fills the shared DeleteAll delegate field once per proxy instance.
        If (Me.Metrics_EventLog_DeleteAllOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_DeleteAllOperationCompleted = AddressOf Me.OnMetrics_EventLog_DeleteAllOperationCompleted
        End If
        ' The call runs in the background. Its outcome is only visible through
        ' Metrics_EventLog_DeleteAllCompleted, because no value is returned here.
        Me.InvokeAsync("Metrics_EventLog_DeleteAll", New Object() {token}, Me.Metrics_EventLog_DeleteAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Drops the result when nothing is subscribed to Metrics_EventLog_DeleteAllCompleted.
    ''' </summary>
    Private Sub OnMetrics_EventLog_DeleteAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_EventLog_DeleteAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the framework's completion data in
            ' Metrics_EventLog_DeleteAllCompletedEventArgs for typed access.
            RaiseEvent Metrics_EventLog_DeleteAllCompleted(Me, New Metrics_EventLog_DeleteAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_FindAl"& _ 
        "l", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_FindAll(ByRef token As AuthenticationToken) As EventLogEntry()
        ' Requests every event-log entry using only the token. The size of the returned array is
        ' set entirely by the service.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The XML serializer builds the EventLogEntry array from the response, and CType only
        ' casts the reference. A Nothing result stays Nothing, so callers should check for it
        ' before indexing.
        Return CType(results(0),EventLogEntry())
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_EventLog_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindAll without blocking. The entries are obtained from
        ' EndMetrics_EventLog_FindAll.
        Return Me.BeginInvoke("Metrics_EventLog_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_EventLog_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EventLogEntry()
        ' Waits for the FindAll reply and rethrows any error that occurred during it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EventLogEntry())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_FindAllAsync(ByVal token As AuthenticationToken)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_EventLog_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Fills the cached FindAll handler on first use only.
        If (Me.Metrics_EventLog_FindAllOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_FindAllOperationCompleted = AddressOf Me.OnMetrics_EventLog_FindAllOperationCompleted
        End If
        ' When the call finishes, the entry array and the token reach subscribers inside the
        ' event's Results.
        Me.InvokeAsync("Metrics_EventLog_FindAll", New Object() {token}, Me.Metrics_EventLog_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Metrics_EventLog_FindAllCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnMetrics_EventLog_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_EventLog_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw result array, with the entries first and the token second, into the
            ' typed event args.
            RaiseEvent Metrics_EventLog_FindAllCompleted(Me, New Metrics_EventLog_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_EventLog_FindBy"& _ 
        "Criteria", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_EventLog_FindByCriteria(ByRef token As AuthenticationToken, ByVal Severity As String) As EventLogEntry()
        ' Severity is sent as given and any matching is done by the service. This proxy does not
        ' validate or normalise the value.
        Dim results() As Object = Me.Invoke("Metrics_EventLog_FindByCriteria", New Object() {token, Severity})
        token = CType(results(1),AuthenticationToken)
        ' The result may be Nothing as well as an empty or filled array, so check it before use.
        Return CType(results(0),EventLogEntry())
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_EventLog_FindByCriteria(ByVal token As AuthenticationToken, ByVal Severity As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends token then Severity, the same order as the blocking form, so the server binds each
        ' value to the right parameter.
        Return Me.BeginInvoke("Metrics_EventLog_FindByCriteria", New Object() {token, Severity}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_EventLog_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EventLogEntry()
        ' Returns the filtered entries and copies the refreshed token into the caller's variable.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EventLogEntry())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal Severity As String)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_EventLog_FindByCriteriaAsync(token, Severity, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_EventLog_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal Severity As String, ByVal userState As Object)
        ' Fills the FindByCriteria delegate field once per instance.
        If (Me.Metrics_EventLog_FindByCriteriaOperationCompleted Is Nothing) Then
            Me.Metrics_EventLog_FindByCriteriaOperationCompleted = AddressOf Me.OnMetrics_EventLog_FindByCriteriaOperationCompleted
        End If
        ' Severity is captured in the argument array at this moment, so later changes to the
        ' caller's variable do not affect the request.
        Me.InvokeAsync("Metrics_EventLog_FindByCriteria", New Object() {token, Severity}, Me.Metrics_EventLog_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the completion to Metrics_EventLog_FindByCriteriaCompleted when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnMetrics_EventLog_FindByCriteriaOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_EventLog_FindByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled come from the framework unchanged, so a failed search is
            ' reported here and not thrown.
            RaiseEvent Metrics_EventLog_FindByCriteriaCompleted(Me, New Metrics_EventLog_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuery_Find"& _ 
        "ByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As SearchQuery
        ' Looks up one search query by bvin and returns a single SearchQuery rather than an array.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The cast keeps a Nothing reply as Nothing, so a caller must handle that case before
        ' reading members.
        Return CType(results(0),SearchQuery)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_SearchQuery_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same single-record lookup without blocking.
        Return Me.BeginInvoke("Metrics_SearchQuery_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_SearchQuery_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As SearchQuery
        ' Waits for the lookup and returns the SearchQuery along with the refreshed token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),SearchQuery)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_SearchQuery_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Fills the FindByBvin delegate field once per instance.
        If (Me.Metrics_SearchQuery_FindByBvinOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_FindByBvinOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_FindByBvinOperationCompleted
        End If
        ' Sends token then bvin, and the result arrives later through
        ' Metrics_SearchQuery_FindByBvinCompleted.
        Me.InvokeAsync("Metrics_SearchQuery_FindByBvin", New Object() {token, bvin}, Me.Metrics_SearchQuery_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the FindByBvin event only when a handler is attached.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The SearchQuery sits at Results element 0 and the token at element 1 inside the
            ' typed args.
            RaiseEvent Metrics_SearchQuery_FindByBvinCompleted(Me, New Metrics_SearchQuery_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuery_Find"& _ 
        "ByQueryPhase", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_FindByQueryPhase(ByRef token As AuthenticationToken, ByVal queryPhrase As String) As SearchQuery
        ' The operation name string and the parameter name queryPhrase are kept exactly as
        ' written, because the operation name selects the SOAP-attributed method that drives
        ' serialization.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_FindByQueryPhase", New Object() {token, queryPhrase})
        token = CType(results(1),AuthenticationToken)
        ' Returns one SearchQuery, or Nothing if the reply carries none.
        Return CType(results(0),SearchQuery)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_SearchQuery_FindByQueryPhase(ByVal token As AuthenticationToken, ByVal queryPhrase As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of the phrase lookup, with the same argument order.
        Return Me.BeginInvoke("Metrics_SearchQuery_FindByQueryPhase", New Object() {token, queryPhrase}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_SearchQuery_FindByQueryPhase(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As SearchQuery
        ' Returns the SearchQuery and updates the caller's token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),SearchQuery)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_FindByQueryPhaseAsync(ByVal token As AuthenticationToken, ByVal queryPhrase As String)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_SearchQuery_FindByQueryPhaseAsync(token, queryPhrase, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_FindByQueryPhaseAsync(ByVal token As AuthenticationToken, ByVal queryPhrase As String, ByVal userState As Object)
        ' Fills the FindByQueryPhase delegate field once per instance.
        If (Me.Metrics_SearchQuery_FindByQueryPhaseOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_FindByQueryPhaseOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_FindByQueryPhaseOperationCompleted
        End If
        ' The outcome reaches only subscribers of Metrics_SearchQuery_FindByQueryPhaseCompleted.
        Me.InvokeAsync("Metrics_SearchQuery_FindByQueryPhase", New Object() {token, queryPhrase}, Me.Metrics_SearchQuery_FindByQueryPhaseOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Passes the phrase lookup's completion on to the typed event when a handler is attached.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_FindByQueryPhaseOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_FindByQueryPhaseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion data is wrapped without inspection, so errors stay in the Error property
            ' for the handler to check.
            RaiseEvent Metrics_SearchQuery_FindByQueryPhaseCompleted(Me, New Metrics_SearchQuery_FindByQueryPhaseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuery_Inse"& _ 
        "rt", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_Insert(ByRef token As AuthenticationToken, ByVal q As SearchQuery) As Boolean
        ' The whole SearchQuery q is serialized into the request. Changes the service makes on its
        ' side are not copied back into q, because only the token is ByRef.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_Insert", New Object() {token, q})
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean reply is returned as is; a Nothing reply would convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_SearchQuery_Insert(ByVal token As AuthenticationToken, ByVal q As SearchQuery, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of Insert; q is placed in the argument array when this call is made.
        Return Me.BeginInvoke("Metrics_SearchQuery_Insert", New Object() {token, q}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_SearchQuery_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Returns the insert result and the refreshed token, and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_InsertAsync(ByVal token As AuthenticationToken, ByVal q As SearchQuery)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_SearchQuery_InsertAsync(token, q, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_InsertAsync(ByVal token As AuthenticationToken, ByVal q As SearchQuery, ByVal userState As Object)
        ' Fills the Insert delegate field once per instance.
        If (Me.Metrics_SearchQuery_InsertOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_InsertOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_InsertOperationCompleted
        End If
        ' The insert outcome is only reported through Metrics_SearchQuery_InsertCompleted.
        Me.InvokeAsync("Metrics_SearchQuery_Insert", New Object() {token, q}, Me.Metrics_SearchQuery_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the Insert event only when a handler is attached.
    ''' </summary>
    Private Sub OnMetrics_SearchQuery_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Metrics_SearchQuery_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the Boolean result and the token from Results in the typed event args.
            RaiseEvent Metrics_SearchQuery_InsertCompleted(Me, New Metrics_SearchQuery_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Metrics_SearchQuery_Delet"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Metrics_SearchQuery_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletes by bvin with the same request shape as the event-log Delete: token then bvin.
        Dim results() As Object = Me.Invoke("Metrics_SearchQuery_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's Boolean result. The refreshed token has already been written to
        ' the caller's variable.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMetrics_SearchQuery_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking. Completion is collected with
        ' EndMetrics_SearchQuery_Delete.
        Return Me.BeginInvoke("Metrics_SearchQuery_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMetrics_SearchQuery_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the delete and rethrows any error raised during it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Defers to the overload below with Nothing as userState.
        Me.Metrics_SearchQuery_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Metrics_SearchQuery_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Assigns the search-query delete handler only on the first call for this instance.
        If (Me.Metrics_SearchQuery_DeleteOperationCompleted Is Nothing) Then
            Me.Metrics_SearchQuery_DeleteOperationCompleted = AddressOf Me.OnMetrics_SearchQuery_DeleteOperationCompleted
        End If
        ' Starts the delete in the background. The result and token reach subscribers through the
        ' completion handler referenced by the cached delegate.
        Me.InvokeAsync("Metrics_SearchQuery_Delete", New Object() {token, bvin}, Me.Metrics_SearchQuery_DeleteOperationCompleted, userState)
    End Sub
    
End Class
