' Wraps remote SOAP operations for countries, regions, policies and homepage blocks as typed
' methods on a client proxy that inherits SoapHttpClientProtocol. Each operation has a blocking
' method that calls Invoke, and a Begin/End pair that splits the same call into BeginInvoke and
' EndInvoke. Every request sends an AuthenticationToken first. Every blocking and End method reads
' a token back from slot 1 of the result array, so the token is shared state that the caller must
' carry from each response into the next request. The operation name string passed to Invoke and
' BeginInvoke selects the SOAP metadata declared on the blocking method, so each group of three
' methods must agree on that name and on the order of arguments.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2

    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The action string is sent as the SOAPAction header, and the two namespaces qualify the
        ''' request and response wrapper elements. Literal use with Wrapped style means the
        ''' arguments are serialized as child elements of a single element named after the
        ''' operation, in parameter order. Renaming or reordering parameters therefore changes the
        ''' XML that the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_GetRegionsForCountry", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_GetRegionsForCountry(ByRef token As AuthenticationToken, ByVal countryCode As String) As System.Data.DataSet
            ' Invoke returns the return value in slot 0, followed by each ByRef parameter in
            ' declaration order. The ByVal countryCode is only sent, so here the array holds two
            ' entries: the region DataSet and the token.
            Dim results() As Object = Me.Invoke("ContentServices_Countries_GetRegionsForCountry", New Object() {token, countryCode})
            ' The caller's token variable is replaced with the one deserialized from the response.
            ' This assignment comes before the return, so the token is updated even when the
            ' DataSet comes back empty or as Nothing.
            token = CType(results(1),AuthenticationToken)
            ' The DataSet is rebuilt from the XML in the response. It is a disconnected copy, so
            ' edits to it stay local unless they are passed to another operation.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The token is passed ByVal here because no response exists yet; the updated token can
        ''' only be read through the matching End method. The name string must equal the blocking
        ''' method's name, because BeginInvoke uses it to find that method's SOAP attributes.
        ''' </summary>
        Public Function BeginContentServices_Countries_GetRegionsForCountry(ByVal token As AuthenticationToken, ByVal countryCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_GetRegionsForCountry", New Object() {token, countryCode}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This must receive the IAsyncResult returned by the matching Begin call on this proxy.
        ''' EndInvoke blocks until the response arrives, and it raises any SOAP fault or transport
        ''' error from the call here rather than in Begin.
        ''' </summary>
        Public Function EndContentServices_Countries_GetRegionsForCountry(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The End method restores the ByRef token that Begin could not return. A caller that
            ' skips End never gets the token the server sent back.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Both the region and the country are passed ByRef. The server's version of each object
        ''' comes back in the response and overwrites the caller's reference, in addition to the
        ''' Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_AddRegionToCountry", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_AddRegionToCountry(ByRef token As AuthenticationToken, ByRef r As Region, ByRef c As Country) As Boolean
            ' The result layout is: slot 0 holds the Boolean, slot 1 the token, slot 2 the region
            ' and slot 3 the country, following the order of the three ByRef parameters. Adding or
            ' reordering a ByRef parameter shifts every index after it.
            Dim results() As Object = Me.Invoke("ContentServices_Countries_AddRegionToCountry", New Object() {token, r, c})
            token = CType(results(1),AuthenticationToken)
            ' The caller's r and c are replaced by newly deserialized objects. Any other
            ' references to the old instances do not see values the server changed.
            r = CType(results(2),Region)
            c = CType(results(3),Country)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Here r and c go ByVal, because only EndInvoke can deliver the returned copies. The
        ''' argument order (token, r, c) must match the blocking method's signature, since the
        ''' serializer maps the array by position.
        ''' </summary>
        Public Function BeginContentServices_Countries_AddRegionToCountry(ByVal token As AuthenticationToken, ByVal r As Region, ByVal c As Country, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_AddRegionToCountry", New Object() {token, r, c}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This reads the same four-slot layout as the blocking method. A caller that needs the
        ''' server's region and country must take them from this method, not from the objects it
        ''' handed to Begin.
        ''' </summary>
        Public Function EndContentServices_Countries_AddRegionToCountry(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef r As Region, ByRef c As Country) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            r = CType(results(2),Region)
            c = CType(results(3),Country)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' A region is identified by a string ID, while the policy and homepage block deletes
        ''' further on take Integer IDs. Each is serialized as its declared type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_DeleteRegion", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_DeleteRegion(ByRef token As AuthenticationToken, ByVal regionID As String) As Boolean
            ' Only the token is ByRef, so the array has two entries: the Boolean at 0 and the
            ' token at 1.
            Dim results() As Object = Me.Invoke("ContentServices_Countries_DeleteRegion", New Object() {token, regionID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Countries_DeleteRegion(ByVal token As AuthenticationToken, ByVal regionID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array holds the token and the region ID in the same positions as the blocking
            ' method's parameters.
            Return Me.BeginInvoke("ContentServices_Countries_DeleteRegion", New Object() {token, regionID}, callback, asyncState)
        End Function

        Public Function EndContentServices_Countries_DeleteRegion(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' A country is addressed by its code string, the same kind of value that
        ''' GetRegionsForCountry and GetISOCode take.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_DeleteCountry", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_DeleteCountry(ByRef token As AuthenticationToken, ByVal code As String) As Boolean
            ' As with the other single-ByRef operations, the results array holds the Boolean at 0
            ' and the token at 1.
            Dim results() As Object = Me.Invoke("ContentServices_Countries_DeleteCountry", New Object() {token, code})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Countries_DeleteCountry(ByVal token As AuthenticationToken, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_DeleteCountry", New Object() {token, code}, callback, asyncState)
        End Function

        Public Function EndContentServices_Countries_DeleteCountry(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The getInactive flag is serialized as an XML boolean element and forwarded unchanged.
        ''' The proxy applies no filtering of its own to the returned rows.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_GetAllCountries", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_GetAllCountries(ByRef token As AuthenticationToken, ByVal getInactive As Boolean) As System.Data.DataSet
            ' The DataSet comes back in slot 0 and the token in slot 1. The Boolean argument is
            ' ByVal, so nothing is returned for it.
            Dim results() As Object = Me.Invoke("ContentServices_Countries_GetAllCountries", New Object() {token, getInactive})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        Public Function BeginContentServices_Countries_GetAllCountries(ByVal token As AuthenticationToken, ByVal getInactive As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_GetAllCountries", New Object() {token, getInactive}, callback, asyncState)
        End Function

        Public Function EndContentServices_Countries_GetAllCountries(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Unlike the lookups above, this operation returns a single string instead of a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Countries_GetISOCode", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_GetISOCode(ByRef token As AuthenticationToken, ByVal countryCode As String) As String
            Dim results() As Object = Me.Invoke("ContentServices_Countries_GetISOCode", New Object() {token, countryCode})
            token = CType(results(1),AuthenticationToken)
            ' If the response carries no value, the string arrives as Nothing and CType passes it
            ' through unchanged. Callers should therefore allow for Nothing as well as for an
            ' empty string.
            Return CType(results(0),String)
        End Function

        Public Function BeginContentServices_Countries_GetISOCode(ByVal token As AuthenticationToken, ByVal countryCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_GetISOCode", New Object() {token, countryCode}, callback, asyncState)
        End Function

        Public Function EndContentServices_Countries_GetISOCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' PolicyTypes is an enum. Under literal XML serialization it travels by default as its
        ''' member name, so renaming a member changes the wire value even if its numeric value stays
        ''' the same.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_GetByType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_GetByType(ByRef token As AuthenticationToken, ByVal policyType As PolicyTypes) As System.Data.DataSet
            ' The enum is boxed into the argument array. The serializer reads its declared type
            ' from the blocking method's signature, not from the boxed value.
            Dim results() As Object = Me.Invoke("ContentServices_Policies_GetByType", New Object() {token, policyType})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        Public Function BeginContentServices_Policies_GetByType(ByVal token As AuthenticationToken, ByVal policyType As PolicyTypes, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_GetByType", New Object() {token, policyType}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_GetByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' This takes the same enum as GetByType but returns only a string, so it can be used when
        ''' the full DataSet is not needed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_GetDescriptionOnlyByType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_GetDescriptionOnlyByType(ByRef token As AuthenticationToken, ByVal policyType As PolicyTypes) As String
            Dim results() As Object = Me.Invoke("ContentServices_Policies_GetDescriptionOnlyByType", New Object() {token, policyType})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function

        Public Function BeginContentServices_Policies_GetDescriptionOnlyByType(ByVal token As AuthenticationToken, ByVal policyType As PolicyTypes, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_GetDescriptionOnlyByType", New Object() {token, policyType}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_GetDescriptionOnlyByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Five arguments are packed in signature order: token, name, description, policyType and
        ''' sortOrder. The sortOrder value is sent as given, with no range check on the client side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_CreateNew(ByRef token As AuthenticationToken, ByVal name As String, ByVal description As String, ByVal policyType As PolicyTypes, ByVal sortOrder As Integer) As Integer
            Dim results() As Object = Me.Invoke("ContentServices_Policies_CreateNew", New Object() {token, name, description, policyType, sortOrder})
            token = CType(results(1),AuthenticationToken)
            ' CType unboxes the Integer in slot 0. If that slot held Nothing, the conversion would
            ' yield 0 instead of raising an error.
            Return CType(results(0),Integer)
        End Function

        Public Function BeginContentServices_Policies_CreateNew(ByVal token As AuthenticationToken, ByVal name As String, ByVal description As String, ByVal policyType As PolicyTypes, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form repeats the five-element array exactly. If a parameter is added to
            ' the blocking method, this array and the parameter list must change with it.
            Return Me.BeginInvoke("ContentServices_Policies_CreateNew", New Object() {token, name, description, policyType, sortOrder}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' The policy ID is an Integer here, whereas GetByID, MoveUp and MoveDown send the ID as a
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_Delete(ByRef token As AuthenticationToken, ByVal ID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_Policies_Delete", New Object() {token, ID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Policies_Delete(ByVal token As AuthenticationToken, ByVal ID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_Delete", New Object() {token, ID}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_GetByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_GetByID(ByRef token As AuthenticationToken, ByVal id As String) As System.Data.DataSet
            ' The result layout is the usual pair: the DataSet at 0 and the token at 1.
            Dim results() As Object = Me.Invoke("ContentServices_Policies_GetByID", New Object() {token, id})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        Public Function BeginContentServices_Policies_GetByID(ByVal token As AuthenticationToken, ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_GetByID", New Object() {token, id}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_GetByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Update sends only the ID, name and description. In this proxy, policy type and ordering
        ''' are changed through UpdateDescriptionOnlyByType, MoveUp and MoveDown instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_Update(ByRef token As AuthenticationToken, ByVal id As Integer, ByVal name As String, ByVal description As String) As Boolean
            ' The four arguments are sent in order: token, id, name, description. Only the token
            ' comes back alongside the Boolean.
            Dim results() As Object = Me.Invoke("ContentServices_Policies_Update", New Object() {token, id, name, description})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Policies_Update(ByVal token As AuthenticationToken, ByVal id As Integer, ByVal name As String, ByVal description As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_Update", New Object() {token, id, name, description}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' This operation targets a policy by its type rather than by an ID, so it needs no prior
        ''' GetByID lookup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_UpdateDescriptionOnlyByType", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_UpdateDescriptionOnlyByType(ByRef token As AuthenticationToken, ByVal policyType As PolicyTypes, ByVal description As String) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_Policies_UpdateDescriptionOnlyByType", New Object() {token, policyType, description})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Policies_UpdateDescriptionOnlyByType(ByVal token As AuthenticationToken, ByVal policyType As PolicyTypes, ByVal description As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_UpdateDescriptionOnlyByType", New Object() {token, policyType, description}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_UpdateDescriptionOnlyByType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' MoveUp and MoveDown have identical signatures and differ only in the operation name.
        ''' Swapping the name strings would silently reverse the direction of every move.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_MoveUp", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_MoveUp(ByRef token As AuthenticationToken, ByVal id As String, ByVal policyType As PolicyTypes) As Boolean
            ' The ID and the policy type travel together in this order. Swapping them in the array
            ' would misalign the serialized elements.
            Dim results() As Object = Me.Invoke("ContentServices_Policies_MoveUp", New Object() {token, id, policyType})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Policies_MoveUp(ByVal token As AuthenticationToken, ByVal id As String, ByVal policyType As PolicyTypes, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_MoveUp", New Object() {token, id, policyType}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' This mirrors MoveUp. The only differences are the action string and the operation name
        ''' passed to Invoke and BeginInvoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_Policies_MoveDown", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Policies_MoveDown(ByRef token As AuthenticationToken, ByVal id As String, ByVal policyType As PolicyTypes) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_Policies_MoveDown", New Object() {token, id, policyType})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginContentServices_Policies_MoveDown(ByVal token As AuthenticationToken, ByVal id As String, ByVal policyType As PolicyTypes, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Policies_MoveDown", New Object() {token, id, policyType}, callback, asyncState)
        End Function

        Public Function EndContentServices_Policies_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The block goes ByRef, so the server's version, deserialized from slot 2, replaces the
        ''' caller's object. Values the server fills in reach the caller only through this
        ''' replacement.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_HomepageBlocks_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_HomepageBlocks_CreateNew(ByRef token As AuthenticationToken, ByRef b As HomepageBlock) As Boolean
            ' The result layout is: the Boolean at 0, the token at 1 and the returned block at 2.
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_CreateNew", New Object() {token, b})
            token = CType(results(1),AuthenticationToken)
            b = CType(results(2),HomepageBlock)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The block goes ByVal here. The server's copy can only be obtained by passing this
        ''' IAsyncResult to the End method below.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_CreateNew(ByVal token As AuthenticationToken, ByVal b As HomepageBlock, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_CreateNew", New Object() {token, b}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This reads slot 2 into b, so the caller's block is replaced just as in the blocking
        ''' call.
        ''' </summary>
        Public Function EndContentServices_HomepageBlocks_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef b As HomepageBlock) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            b = CType(results(2),HomepageBlock)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Deletion takes an Integer ID and returns only a Boolean and the updated token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentSe" & _
            "rvices_HomepageBlocks_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_HomepageBlocks_Delete(ByRef token As AuthenticationToken, ByVal ID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_HomepageBlocks_Delete", New Object() {token, ID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The returned IAsyncResult must be passed to EndInvoke on the same proxy instance. That
        ''' call yields the Boolean at slot 0 and the updated token at slot 1.
        ''' </summary>
        Public Function BeginContentServices_HomepageBlocks_Delete(ByVal token As AuthenticationToken, ByVal ID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_HomepageBlocks_Delete", New Object() {token, ID}, callback, asyncState)
        End Function

    End Class

End Namespace
