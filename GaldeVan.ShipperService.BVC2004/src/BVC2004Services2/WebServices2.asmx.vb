' Client proxy that calls a SOAP web service's product-property and property-choice operations
' over HTTP, giving each operation one blocking method plus a Begin/End pair for asynchronous use.
' Every operation passes an AuthenticationToken by reference: the request carries the caller's
' token and the copy in the response replaces the caller's variable, so each call should use the
' token left by the one before it. The blocking methods pass the operation name to Invoke, which
' finds the SOAP attribute on the method of that name to build the request. The Begin methods
' reach the same attribute through BeginInvoke, and each End method unpacks the array returned by
' EndInvoke in the same layout as its blocking twin. The class-level XmlInclude lets the
' serializer handle types derived from BusinessEntityBase in requests and replies, and the only
' state this class sets itself is the Url in the constructor.
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports GaldeVan.ShipperService
Imports GaldeVan.ShipperService.Config

Namespace BVC2004Services2

<System.Web.Services.WebServiceBindingAttribute(Name:="WebServices2Soap", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase))>  _
Partial Public Class WebServices2
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Points the proxy at a service on the local machine by default; callers that need another
    ''' host must assign Url after construction and before the first call, because each call reads
    ''' Url when it sends.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Replacing this value changes only the default; a Url assigned later on the instance
        ' takes precedence for every following call.
        Me.Url = "http://localhost/shipperservicebvc2004/bvservices/webservices2.asmx"
    End Sub
    
    ''' <summary>
    ''' Literal use with Wrapped parameter style means the arguments go out as child elements of one
    ''' element named after the operation, and the reply is unwrapped the same way; the action and
    ''' namespaces here must match the service's binding or the server will not match the request to
    ''' the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_ListProductProperties", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_ListProductProperties(ByRef token As AuthenticationToken) As System.Data.DataSet
        ' Invoke pairs the array with the method's parameters by position, sends the request,
        ' blocks for the reply, and returns the return value at index 0 followed by every ByRef
        ' parameter in declaration order, here {DataSet, token}. If the service answers with a
        ' fault, Invoke throws, the next line never runs, and the caller's token is left as it
        ' was.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_ListProductProperties", New Object() {token})
        ' Writing index 1 back through the ByRef parameter is how the caller receives the token
        ' the service sent back; whatever the reply held replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result casts to Nothing rather than throwing, so callers should check for
        ' Nothing before reading tables.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Token is ByVal here because nothing can be written back until the call completes; the
    ''' matching End method returns it. The callback runs on completion, and asyncState can be read
    ''' back from the IAsyncResult's AsyncState.
    ''' </summary>
    Public Function BeginCatalog_ProductProperties_ListProductProperties(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The name must equal the blocking method's name exactly, because BeginInvoke takes its
        ' SOAP metadata from that method; renaming one without the other breaks the asynchronous
        ' path.
        Return Me.BeginInvoke("Catalog_ProductProperties_ListProductProperties", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult from the matching Begin call; EndInvoke waits if the reply
    ''' has not arrived yet and rethrows any failure from the call.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_ListProductProperties(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        ' The array layout matches the blocking version, so index 0 is the DataSet and index 1 the
        ' token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Sends the token and a ProductPropertyType value, which the XML serializer writes as the enum
    ''' member's name, and returns an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_CreateNewProductPropertyByName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_CreateNewProductPropertyByName(ByRef token As AuthenticationToken, ByVal newType As ProductPropertyType) As Integer
        ' Only token is ByRef, so the reply holds two entries: {Integer, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_CreateNewProductPropertyByName", New Object() {token, newType})
        token = CType(results(1),AuthenticationToken)
        ' Converting a Nothing entry to Integer gives 0 rather than an exception, so a missing
        ' value cannot be told apart from a real 0 here.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Same request as the blocking version; newType is never returned, so End has no parameter for
    ''' it.
    ''' </summary>
    Public Function BeginCatalog_ProductProperties_CreateNewProductPropertyByName(ByVal token As AuthenticationToken, ByVal newType As ProductPropertyType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_CreateNewProductPropertyByName", New Object() {token, newType}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_CreateNewProductPropertyByName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Both token and p are ByRef, so the service can replace both and also return a separate
    ''' ProductProperty.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_CreateNewProductProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_CreateNewProductProperty(ByRef token As AuthenticationToken, ByRef p As ProductProperty) As ProductProperty
        ' With two ByRef parameters the reply has three entries: {returned ProductProperty, token,
        ' p}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_CreateNewProductProperty", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' p now points to a newly deserialized object; other references the caller kept to the
        ' object it passed in still see the old state.
        p = CType(results(2),ProductProperty)
        ' The return value and the updated p arrive as separate elements, so they are distinct
        ' objects even when their contents match.
        Return CType(results(0),ProductProperty)
    End Function
    
    ''' <summary>
    ''' p is ByVal here; the updated copy is handed back through End's ByRef p.
    ''' </summary>
    Public Function BeginCatalog_ProductProperties_CreateNewProductProperty(ByVal token As AuthenticationToken, ByVal p As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_CreateNewProductProperty", New Object() {token, p}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads indexes in the same order as the blocking method; swapping the casts for 1 and 2 would
    ''' throw InvalidCastException.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_CreateNewProductProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As ProductProperty) As ProductProperty
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        p = CType(results(2),ProductProperty)
        Return CType(results(0),ProductProperty)
    End Function
    
    ''' <summary>
    ''' Looks up a property by its Integer ID; propertyID is ByVal, so only the token comes back
    ''' besides the result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_GetProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_GetProperty(ByRef token As AuthenticationToken, ByVal propertyID As Integer) As ProductProperty
        ' Reply layout is {ProductProperty, token}; an ID that yields no property leaves index 0
        ' as whatever the service sent, possibly Nothing.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_GetProperty", New Object() {token, propertyID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty)
    End Function
    
    Public Function BeginCatalog_ProductProperties_GetProperty(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_GetProperty", New Object() {token, propertyID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same two-entry layout as the blocking lookup.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_GetProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty)
    End Function
    
    ''' <summary>
    ''' Sends requestedName and returns a Boolean; the name is ByVal, so any change the service
    ''' makes to it is not returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_PropertyNameExists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_PropertyNameExists(ByRef token As AuthenticationToken, ByVal requestedName As String) As Boolean
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_PropertyNameExists", New Object() {token, requestedName})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing entry converts to False, so a missing result reads the same as a negative
        ' answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_PropertyNameExists(ByVal token As AuthenticationToken, ByVal requestedName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_PropertyNameExists", New Object() {token, requestedName}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_PropertyNameExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Unlike CreateNewProductProperty, p is ByVal here, so changes the service makes to the object
    ''' are not copied back; the caller gets only the Boolean and the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_UpdateProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_UpdateProperty(ByRef token As AuthenticationToken, ByVal p As ProductProperty) As Boolean
        ' Reply layout is {Boolean, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_UpdateProperty", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_UpdateProperty(ByVal token As AuthenticationToken, ByVal p As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_UpdateProperty", New Object() {token, p}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_UpdateProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Takes the whole ProductProperty object, while DeletePropertyByID sends only the Integer;
    ''' both return a Boolean and refresh the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_DeleteProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_DeleteProperty(ByRef token As AuthenticationToken, ByVal p As ProductProperty) As Boolean
        ' p is sent but not returned, so the caller's object is left untouched whatever the
        ' service does.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_DeleteProperty", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_DeleteProperty(ByVal token As AuthenticationToken, ByVal p As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_DeleteProperty", New Object() {token, p}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_DeleteProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Sends only the ID, which keeps the request small compared with serializing a full
    ''' ProductProperty.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_DeletePropertyByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_DeletePropertyByID(ByRef token As AuthenticationToken, ByVal propertyID As Integer) As Boolean
        ' The array order {token, propertyID} must follow the parameter order, because Invoke
        ' assigns values by position.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_DeletePropertyByID", New Object() {token, propertyID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_DeletePropertyByID(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_DeletePropertyByID", New Object() {token, propertyID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_DeletePropertyByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Sends a property ID and returns an Integer from the service; propertyID is ByVal and is not
    ''' echoed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_CopyProductProperty", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_CopyProductProperty(ByRef token As AuthenticationToken, ByVal propertyID As Integer) As Integer
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_CopyProductProperty", New Object() {token, propertyID})
        token = CType(results(1),AuthenticationToken)
        ' As with the other Integer results, Nothing converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Function BeginCatalog_ProductProperties_CopyProductProperty(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_CopyProductProperty", New Object() {token, propertyID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_CopyProductProperty(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' typeCode travels as the enum member's name, so the client and service must define the same
    ''' member names for the value to deserialize.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_TranslateProductPropertyTypeCodeToString", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_TranslateProductPropertyTypeCodeToString(ByRef token As AuthenticationToken, ByVal typeCode As ProductPropertyType) As String
        ' Reply layout is {String, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_TranslateProductPropertyTypeCodeToString", New Object() {token, typeCode})
        token = CType(results(1),AuthenticationToken)
        ' A String cast of Nothing gives Nothing, not an empty string.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginCatalog_ProductProperties_TranslateProductPropertyTypeCodeToString(ByVal token As AuthenticationToken, ByVal typeCode As ProductPropertyType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_TranslateProductPropertyTypeCodeToString", New Object() {token, typeCode}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_TranslateProductPropertyTypeCodeToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' ID-based form of GetChoices: only the Integer is sent, so no ProductProperty comes back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_GetChoicesByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_GetChoicesByID(ByRef token As AuthenticationToken, ByVal propertyID As Integer) As System.Data.DataSet
        ' Two-entry reply: {DataSet, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_GetChoicesByID", New Object() {token, propertyID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_ProductProperties_GetChoicesByID(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_GetChoicesByID", New Object() {token, propertyID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_GetChoicesByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Object-based form: p is ByRef, so besides the DataSet the service also returns an updated
    ''' ProductProperty.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_GetChoices", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_GetChoices(ByRef token As AuthenticationToken, ByRef p As ProductProperty) As System.Data.DataSet
        ' Three-entry reply: {DataSet, token, p}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_GetChoices", New Object() {token, p})
        token = CType(results(1),AuthenticationToken)
        ' Replaces the caller's p with the service's copy, as in CreateNewProductProperty.
        p = CType(results(2),ProductProperty)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginCatalog_ProductProperties_GetChoices(ByVal token As AuthenticationToken, ByVal p As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_GetChoices", New Object() {token, p}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Matches the blocking layout, reading p from index 2.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_GetChoices(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As ProductProperty) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        p = CType(results(2),ProductProperty)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Sends a property ID and a choice name; for example {token, 5, "Red"} goes out, and only
    ''' {Boolean, token} comes back because both 5 and "Red" are ByVal.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_AddChoiceByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_AddChoiceByID(ByRef token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceName As String) As Boolean
        ' Three arguments but only one ByRef parameter, so the reply still has just two entries.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_AddChoiceByID", New Object() {token, propertyID, choiceName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_AddChoiceByID(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_AddChoiceByID", New Object() {token, propertyID, choiceName}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_AddChoiceByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' p is ByRef and choiceName ByVal, so the reply is {Boolean, token, p}; choiceName is not
    ''' returned even though it follows p in the signature.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_AddChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_AddChoice(ByRef token As AuthenticationToken, ByRef p As ProductProperty, ByVal choiceName As String) As Boolean
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_AddChoice", New Object() {token, p, choiceName})
        token = CType(results(1),AuthenticationToken)
        ' Index 2 is p, the only other ByRef parameter; the position of choiceName does not shift
        ' it.
        p = CType(results(2),ProductProperty)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin passes p ByVal; the refreshed object reaches the caller only through
    ''' EndCatalog_ProductProperties_AddChoice.
    ''' </summary>
    Public Function BeginCatalog_ProductProperties_AddChoice(ByVal token As AuthenticationToken, ByVal p As ProductProperty, ByVal choiceName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_AddChoice", New Object() {token, p, choiceName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads token from index 1 and p from index 2, the same as the blocking AddChoice.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_AddChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As ProductProperty) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        p = CType(results(2),ProductProperty)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Identifies the choice only by its own ID, with no property ID, unlike MoveChoiceUp.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_DeleteChoice", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_DeleteChoice(ByRef token As AuthenticationToken, ByVal choiceID As Integer) As Boolean
        ' Two-entry reply: {Boolean, token}.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_DeleteChoice", New Object() {token, choiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginCatalog_ProductProperties_DeleteChoice(ByVal token As AuthenticationToken, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_DeleteChoice", New Object() {token, choiceID}, callback, asyncState)
    End Function
    
    Public Function EndCatalog_ProductProperties_DeleteChoice(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Needs both the property ID and the choice ID; both are Integers, so passing them in swapped
    ''' order compiles but sends the wrong values.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Catalog_ProductProperties" & _ 
        "_MoveChoiceUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperties_MoveChoiceUp(ByRef token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceID As Integer) As Boolean
        ' The array must list propertyID before choiceID to match the signature, because Invoke
        ' maps values by position.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperties_MoveChoiceUp", New Object() {token, propertyID, choiceID})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Same argument order as the blocking version, followed by the callback and state.
    ''' </summary>
    Public Function BeginCatalog_ProductProperties_MoveChoiceUp(ByVal token As AuthenticationToken, ByVal propertyID As Integer, ByVal choiceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_ProductProperties_MoveChoiceUp", New Object() {token, propertyID, choiceID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the move and hands back the Boolean and the refreshed token; as with every End
    ''' method here, it must get the IAsyncResult from its own Begin call.
    ''' </summary>
    Public Function EndCatalog_ProductProperties_MoveChoiceUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
End Class

End Namespace
