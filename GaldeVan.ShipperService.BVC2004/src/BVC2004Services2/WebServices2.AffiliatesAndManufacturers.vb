' Client-side proxy members that send SOAP document/literal requests for affiliate, manufacturer
' and vendor operations to a remote web service and unpack the replies. Each operation comes as
' three members: a blocking call built on Invoke, and a Begin/End pair built on BeginInvoke and
' EndInvoke for asynchronous use. Every call sends an AuthenticationToken and overwrites the
' caller's token variable with the one in the reply, so the token is state that passes from one
' call into the next. The base class returns the reply as an object array holding the return value
' first and then each ByRef value in declaration order, and every method here reads that array by
' fixed position.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2

    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The action URI and the request and response namespaces must match the service contract
        ''' exactly or the server will not route the message; Bare style writes each argument as its
        ''' own element directly under the SOAP body instead of wrapping them in one element named
        ''' after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Affiliates_Update(ByRef token As AuthenticationToken, ByRef a As Affiliate) As Boolean
            ' Invoke finds this class's method by the name string to read its SOAP metadata, so
            ' the string must stay identical to the method name, and the argument array must
            ' follow the parameter order; a SOAP fault surfaces as an exception before either
            ' ByRef variable is touched.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_Update", New Object() {token, a})
            ' results(0) is the return value, so the ByRef values start at index 1: results(1) is
            ' the token and results(2) the affiliate, in the same order as the parameters are
            ' declared.
            token = CType(results(1), AuthenticationToken)
            ' The caller's affiliate variable is replaced by the object deserialized from the
            ' reply, so any fields the server filled in or changed show up here.
            a = CType(results(2), Affiliate)
            ' The Boolean comes straight from the server; the client does no check of its own
            ' before returning it.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Token and affiliate go ByVal because nothing can be written back until the reply
        ''' arrives; the updated values come out of the matching End call. There is no SOAP
        ''' attribute here because BeginInvoke reads the metadata from the synchronous method with
        ''' the same name.
        ''' </summary>
        Public Function BeginContactServices_Affiliates_Update(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_Update", New Object() {token, a}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Must receive the IAsyncResult returned by the matching Begin call; EndInvoke waits for
        ''' the reply if it has not arrived yet and rethrows any failure from the request.
        ''' </summary>
        Public Function EndContactServices_Affiliates_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a As Affiliate) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Uses the same positions as the synchronous call: return value at 0, token at 1,
            ' affiliate at 2.
            token = CType(results(1), AuthenticationToken)
            a = CType(results(2), Affiliate)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Same message shape as the affiliate update, but the server's result is an Integer
        ''' instead of a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Affiliates_CreateNew(ByRef token As AuthenticationToken, ByRef a As Affiliate) As Integer
            ' The token and the new affiliate are both sent; their order in the array must match
            ' the parameter order declared in the method signature.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_CreateNew", New Object() {token, a})
            token = CType(results(1), AuthenticationToken)
            ' The affiliate sent back replaces the caller's variable, so callers should read both
            ' the returned Integer and the refreshed object after the call.
            a = CType(results(2), Affiliate)
            ' A reply with no value at index 0 converts to 0 through CType, so a zero result
            ' cannot be told apart from an explicit zero sent by the server.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Starts the create request without blocking; the callback, if given, runs when the reply
        ''' is ready and should then call EndContactServices_Affiliates_CreateNew.
        ''' </summary>
        Public Function BeginContactServices_Affiliates_CreateNew(ByVal token As AuthenticationToken, ByVal a As Affiliate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_CreateNew", New Object() {token, a}, callback, asyncState)
        End Function

        Public Function EndContactServices_Affiliates_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef a As Affiliate) As Integer
            ' Reads the reply with the same layout as the synchronous create: Integer at 0, token
            ' at 1, affiliate at 2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            a = CType(results(2), Affiliate)
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Only the token is ByRef here; the affiliate ID is sent by value and is not returned, and
        ''' the operation has no return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_RecordReferral", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Sub ContactServices_Affiliates_RecordReferral(ByRef token As AuthenticationToken, ByVal affiliateID As Integer)
            ' The Integer ID is boxed into the argument array and serialized as a plain element
            ' under the body.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_RecordReferral", New Object() {token, affiliateID})
            ' With no return value the reply array starts with the ByRef values, so the token is
            ' at index 0 here rather than 1; for this call the array has one element, and
            ' results(1) would be out of range.
            token = CType(results(0), AuthenticationToken)
        End Sub

        Public Function BeginContactServices_Affiliates_RecordReferral(ByVal token As AuthenticationToken, ByVal affiliateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_RecordReferral", New Object() {token, affiliateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End call mirrors the synchronous Sub: it returns nothing and writes only the token
        ''' back.
        ''' </summary>
        Public Sub EndContactServices_Affiliates_RecordReferral(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Token at index 0 for the same reason as in the synchronous version.
            token = CType(results(0), AuthenticationToken)
        End Sub

        ''' <summary>
        ''' The only argument is the token, so the server works out the result from the token alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_GetCurrentAffiliateID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Affiliates_GetCurrentAffiliateID(ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_GetCurrentAffiliateID", New Object() {token})
            ' The token is at index 1 because index 0 holds the Integer result.
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer)
        End Function

        Public Function BeginContactServices_Affiliates_GetCurrentAffiliateID(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_GetCurrentAffiliateID", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndContactServices_Affiliates_GetCurrentAffiliateID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Takes an affiliate ID by value and returns a String; a missing result element comes back
        ''' as Nothing, not an empty string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_GetDefaultLink", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Affiliates_GetDefaultLink(ByRef token As AuthenticationToken, ByVal affiliateID As Integer) As String
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_GetDefaultLink", New Object() {token, affiliateID})
            token = CType(results(1), AuthenticationToken)
            ' CType on a String result performs no conversion beyond the cast, so a Nothing reply
            ' passes through unchanged.
            Return CType(results(0), String)
        End Function

        Public Function BeginContactServices_Affiliates_GetDefaultLink(ByVal token As AuthenticationToken, ByVal affiliateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_GetDefaultLink", New Object() {token, affiliateID}, callback, asyncState)
        End Function

        Public Function EndContactServices_Affiliates_GetDefaultLink(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Returns a DataSet for one affiliate between two dates; the dates are sent as given, and
        ''' the client checks neither their order nor their range.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Affilia" & _
            "tes_GetReferrals", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Affiliates_GetReferrals(ByRef token As AuthenticationToken, ByVal affiliateID As Integer, ByVal startDate As Date, ByVal endDate As Date) As DataSet
            ' startDate and endDate are serialized as XML dateTime values in the order they appear
            ' in the array.
            Dim results() As Object = Me.Invoke("ContactServices_Affiliates_GetReferrals", New Object() {token, affiliateID, startDate, endDate})
            token = CType(results(1), AuthenticationToken)
            ' The DataSet is rebuilt from the schema and data in the reply, so its tables and
            ' columns are whatever the server sent.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Same four request values as the synchronous call, followed by the callback and state
        ''' that BeginInvoke passes through to the IAsyncResult.
        ''' </summary>
        Public Function BeginContactServices_Affiliates_GetReferrals(ByVal token As AuthenticationToken, ByVal affiliateID As Integer, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Affiliates_GetReferrals", New Object() {token, affiliateID, startDate, endDate}, callback, asyncState)
        End Function

        Public Function EndContactServices_Affiliates_GetReferrals(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Manufacturer operations follow the same pattern as the affiliate ones: token out and
        ''' back, result at index 0, token at 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_ListManufacturers", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_ListManufacturers(ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_ListManufacturers", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        Public Function BeginContactServices_Manufacturers_ListManufacturers(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_ListManufacturers", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_ListManufacturers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The start and end character strings are sent unchanged; the client puts no limit on
        ''' their length or content, and the server decides how the range is applied.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_ListManufacturersAlphabetical", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_ListManufacturersAlphabetical(ByRef token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String) As DataSet
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_ListManufacturersAlphabetical", New Object() {token, startCharacter, endCharacter})
            token = CType(results(1), AuthenticationToken)
            ' The result is a DataSet whose row set depends on the range the server applies.
            Return CType(results(0), DataSet)
        End Function

        Public Function BeginContactServices_Manufacturers_ListManufacturersAlphabetical(ByVal token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_ListManufacturersAlphabetical", New Object() {token, startCharacter, endCharacter}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_ListManufacturersAlphabetical(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Returns an array of counts; its length and what each slot counts are defined by the
        ''' server, not by this client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_ListManufacturersAlphabeticalCount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_ListManufacturersAlphabeticalCount(ByRef token As AuthenticationToken) As Integer()
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_ListManufacturersAlphabeticalCount", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            ' CType to Integer() needs the reply element to deserialize as an integer array; a
            ' missing element yields Nothing, so callers should check before indexing.
            Return CType(results(0), Integer())
        End Function

        Public Function BeginContactServices_Manufacturers_ListManufacturersAlphabeticalCount(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_ListManufacturersAlphabeticalCount", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_ListManufacturersAlphabeticalCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' Fetches one manufacturer by ID; the reply is deserialized into a Manufacturer object, or
        ''' Nothing if the reply has no result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_GetManufacturer", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_GetManufacturer(ByRef token As AuthenticationToken, ByVal manufacturerID As Integer) As Manufacturer
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_GetManufacturer", New Object() {token, manufacturerID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Manufacturer)
        End Function

        Public Function BeginContactServices_Manufacturers_GetManufacturer(ByVal token As AuthenticationToken, ByVal manufacturerID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_GetManufacturer", New Object() {token, manufacturerID}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_GetManufacturer(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Manufacturer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Manufacturer)
        End Function

        ''' <summary>
        ''' Unlike the affiliate create, which returns an Integer, this create returns a Boolean,
        ''' and the manufacturer is also sent back through index 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_CreateNew(ByRef token As AuthenticationToken, ByRef m As Manufacturer) As Boolean
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_CreateNew", New Object() {token, m})
            token = CType(results(1), AuthenticationToken)
            ' The caller's manufacturer variable is replaced by the server's copy, so any values
            ' the server assigned on creation become visible here.
            m = CType(results(2), Manufacturer)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginContactServices_Manufacturers_CreateNew(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_CreateNew", New Object() {token, m}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End call writes back both token and manufacturer, so callers need variables for both
        ''' ByRef arguments.
        ''' </summary>
        Public Function EndContactServices_Manufacturers_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef m As Manufacturer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            m = CType(results(2), Manufacturer)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Same layout as the create call: Boolean at 0, token at 1, manufacturer at 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_Update(ByRef token As AuthenticationToken, ByRef m As Manufacturer) As Boolean
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_Update", New Object() {token, m})
            token = CType(results(1), AuthenticationToken)
            ' The manufacturer returned by the server replaces the caller's variable, even when
            ' the Boolean result is False.
            m = CType(results(2), Manufacturer)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginContactServices_Manufacturers_Update(ByVal token As AuthenticationToken, ByVal m As Manufacturer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_Update", New Object() {token, m}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef m As Manufacturer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            m = CType(results(2), Manufacturer)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Sends only the ID to delete; the Boolean result is the server's answer, and nothing is
        ''' written back besides the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Manufac" & _
            "turers_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Manufacturers_Delete(ByRef token As AuthenticationToken, ByVal manufacturerID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ContactServices_Manufacturers_Delete", New Object() {token, manufacturerID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginContactServices_Manufacturers_Delete(ByVal token As AuthenticationToken, ByVal manufacturerID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Manufacturers_Delete", New Object() {token, manufacturerID}, callback, asyncState)
        End Function

        Public Function EndContactServices_Manufacturers_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Vendor listing follows the manufacturer listing pattern: token only in, DataSet at index
        ''' 0, token at 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Vendors" & _
            "_ListVendors", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Vendors_ListVendors(ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_ListVendors", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        Public Function BeginContactServices_Vendors_ListVendors(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_ListVendors", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndContactServices_Vendors_ListVendors(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The start and end character bounds are sent as plain strings, as in the manufacturer
        ''' version.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Vendors" & _
            "_ListVendorsAlphabetical", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Vendors_ListVendorsAlphabetical(ByRef token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String) As DataSet
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_ListVendorsAlphabetical", New Object() {token, startCharacter, endCharacter})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        Public Function BeginContactServices_Vendors_ListVendorsAlphabetical(ByVal token As AuthenticationToken, ByVal startCharacter As String, ByVal endCharacter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_ListVendorsAlphabetical", New Object() {token, startCharacter, endCharacter}, callback, asyncState)
        End Function

        Public Function EndContactServices_Vendors_ListVendorsAlphabetical(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Returns a server-defined integer array of counts, read from the same slots as the
        ''' manufacturer counts call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Vendors" & _
            "_ListVendorsAlphabeticalCount", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Vendors_ListVendorsAlphabeticalCount(ByRef token As AuthenticationToken) As Integer()
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_ListVendorsAlphabeticalCount", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer())
        End Function

        Public Function BeginContactServices_Vendors_ListVendorsAlphabeticalCount(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_ListVendorsAlphabeticalCount", New Object() {token}, callback, asyncState)
        End Function

        Public Function EndContactServices_Vendors_ListVendorsAlphabeticalCount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' Fetches one vendor by ID; the Vendor type must match the reply's element schema for
        ''' CType to succeed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServices_Vendors" & _
            "_GetVendor", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
        Public Function ContactServices_Vendors_GetVendor(ByRef token As AuthenticationToken, ByVal vendorID As Integer) As Vendor
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_GetVendor", New Object() {token, vendorID})
            token = CType(results(1), AuthenticationToken)
            ' An InvalidCastException here would mean the deserialized result is not a Vendor.
            Return CType(results(0), Vendor)
        End Function

        Public Function BeginContactServices_Vendors_GetVendor(ByVal token As AuthenticationToken, ByVal vendorID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_GetVendor", New Object() {token, vendorID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Takes the IAsyncResult from BeginContactServices_Vendors_GetVendor; passing one from
        ''' another Begin call would read a reply with a different layout.
        ''' </summary>
        Public Function EndContactServices_Vendors_GetVendor(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Vendor
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            ' Returns the vendor from index 0 after refreshing the token, the same order used by
            ' every End method in this class.
            Return CType(results(0), Vendor)
        End Function

    End Class

End Namespace
