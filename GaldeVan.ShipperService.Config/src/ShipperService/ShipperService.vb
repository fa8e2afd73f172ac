Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Description
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization


Namespace ShipperService
	
	''' <summary>
	''' SOAP client proxy: each service operation appears as a blocking method plus a Begin/End pair
	''' that runs the same call asynchronously. The binding attribute supplies the SOAP binding name
	''' and namespace. XmlInclude registers ConflictTypeWrapper with the serializer so it can appear
	''' where a more general type is declared. DebuggerStepThrough makes the debugger step over
	''' these methods.
	''' </summary>
	<WebServiceBinding(Name:="ShipperServiceSoap", [Namespace]:="http://galdevan.net/ShipperService/2005-12-05"), _
	DesignerCategoryAttribute("code"), _
	XmlInclude(GetType(ConflictTypeWrapper)), _
	DebuggerStepThrough()> _
	Public Class ShipperService
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
		
		''' <summary>
		''' Sent as a SOAP header by every operation marked SoapHeader("RequestTokenValue"). It must
		''' be set before the call; while it is Nothing, no such header is written.
		''' </summary>
		Public RequestTokenValue As RequestToken
		''' <summary>
		''' Sent as a SOAP header by every operation marked SoapHeader("UsernameTokenValue"). Set it
		''' before calling, as with RequestTokenValue.
		''' </summary>
		Public UsernameTokenValue As UsernameToken
		
		''' <summary>
		''' The default endpoint is fixed here. Assign Url after construction to target a different
		''' server.
		''' </summary>
		Public Sub New()
			MyBase.New
			Me.Url = "http://localhost/shipperservicebvc5/services/shipperservice1.asmx"
		End Sub
		
		''' <summary>
		''' Each operation's SoapDocumentMethod gives its SOAPAction and namespaces and uses
		''' literal, wrapped messages. The string passed to Invoke must equal this method's own
		''' name, because the framework finds the attribute metadata through it. The argument array
		''' must follow the parameter order, and element 0 of the result is the return value.
		''' </summary>
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/Authorized", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>  _
		Public Function Authorized(ByVal username As String, ByVal password As String) As Boolean
			Dim results() As Object = Me.Invoke("Authorized", New Object() {username, password})
			Return CType(results(0),Boolean)
		End Function
		
		''' <summary>
		''' Starts the same Authorized call without blocking. The callback receives the
		''' IAsyncResult, which must be passed to EndAuthorized.
		''' </summary>
		Public Function BeginAuthorized(ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("Authorized", New Object() {username, password}, callback, asyncState)
		End Function
		
		''' <summary>
		''' EndInvoke waits if the call has not finished yet. It rethrows any SOAP fault the server
		''' returned, so a failure only surfaces here.
		''' </summary>
		Public Function EndAuthorized(ByVal asyncResult As System.IAsyncResult) As Boolean
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),Boolean)
		End Function
		
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetStoreInformation", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
		Public Function GetStoreInformation() As StoreInformation
			' New Object(-1) {} has an upper bound of -1, which means zero elements: the operation
			' takes no parameters.
			Dim results() As Object = Me.Invoke("GetStoreInformation", New Object(-1) {})
			Return CType(results(0), StoreInformation)
		End Function

		Public Function BeginGetStoreInformation(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			' Begin half of GetStoreInformation; the IAsyncResult goes to EndGetStoreInformation.
			Return Me.BeginInvoke("GetStoreInformation", New Object(-1) {}, callback, asyncState)
		End Function

		Public Function EndGetStoreInformation(ByVal asyncResult As System.IAsyncResult) As StoreInformation
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0), StoreInformation)
		End Function

		''' <summary>
		''' Like GetStoreInformation, this takes no parameters and sends no header.
		''' </summary>
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetVersionInformation", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
		Public Function GetVersionInformation() As VersionInformation
			Dim results() As Object = Me.Invoke("GetVersionInformation", New Object(-1) {})
			Return CType(results(0), VersionInformation)
		End Function

		Public Function BeginGetVersionInformation(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			' Begin half of GetVersionInformation; pair it with EndGetVersionInformation.
			Return Me.BeginInvoke("GetVersionInformation", New Object(-1) {}, callback, asyncState)
		End Function

		Public Function EndGetVersionInformation(ByVal asyncResult As System.IAsyncResult) As VersionInformation
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0), VersionInformation)
		End Function

		''' <summary>
		''' Attaches both token headers. The order of the attributes does not matter; what counts is
		''' which header fields are named.
		''' </summary>
		<SoapHeader("RequestTokenValue"),  _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/ChangePassword", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("UsernameTokenValue")> _
		Public Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
			' The three strings go in the same order as the parameters: user name, old password,
			' new password.
			Dim results() As Object = Me.Invoke("ChangePassword", New Object() {username, oldPassword, newPassword})
			Return CType(results(0), Boolean)
		End Function

		Public Function BeginChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			' Begin half of ChangePassword. The headers are taken from the fields when the call
			' starts, so set them before calling.
			Return Me.BeginInvoke("ChangePassword", New Object() {username, oldPassword, newPassword}, callback, asyncState)
		End Function

		Public Function EndChangePassword(ByVal asyncResult As System.IAsyncResult) As Boolean
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0), Boolean)
		End Function


		''' <summary>
		''' Sends both headers and returns the names as a string array.
		''' </summary>
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetDropShippers", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("UsernameTokenValue"), _
		SoapHeader("RequestTokenValue")> _
		Public Function GetDropShippers() As String()
			Dim results() As Object = Me.Invoke("GetDropShippers", New Object(-1) {})
			Return CType(results(0),String())
		End Function
		
		Public Function BeginGetDropShippers(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			' Begin half of GetDropShippers; pair it with EndGetDropShippers.
			Return Me.BeginInvoke("GetDropShippers", New Object(-1) {}, callback, asyncState)
		End Function
		
		Public Function EndGetDropShippers(ByVal asyncResult As System.IAsyncResult) As String()
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),String())
		End Function
		
		''' <summary>
		''' Only the UsernameTokenValue header is attached here. RequestTokenValue is not sent with
		''' this call even when it is set.
		''' </summary>
		<SoapHeader("UsernameTokenValue"), _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetServiceToken", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
		Public Function GetServiceToken(ByVal request As String) As String
			' The single request string is the only body parameter, and the reply is a single
			' string.
			Dim results() As Object = Me.Invoke("GetServiceToken", New Object() {request})
			Return CType(results(0),String)
		End Function
		
		Public Function BeginGetServiceToken(ByVal request As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("GetServiceToken", New Object() {request}, callback, asyncState)
		End Function
		
		Public Function EndGetServiceToken(ByVal asyncResult As System.IAsyncResult) As String
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),String)
		End Function
		
		''' <summary>
		''' Sends both headers and asks for the address stored under the given name.
		''' </summary>
		<SoapHeader("RequestTokenValue"), _
		SoapHeader("UsernameTokenValue"), _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetShipperAddress", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
		Public Function GetShipperAddress(ByVal name As String) As ShippingAddress
			Dim results() As Object = Me.Invoke("GetShipperAddress", New Object() {name})
			Return CType(results(0),ShippingAddress)
		End Function
		
		''' <summary>
		''' Begin half of GetShipperAddress; pair it with EndGetShipperAddress.
		''' </summary>
		Public Function BeginGetShipperAddress(ByVal name As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("GetShipperAddress", New Object() {name}, callback, asyncState)
		End Function
		
		Public Function EndGetShipperAddress(ByVal asyncResult As System.IAsyncResult) As ShippingAddress
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),ShippingAddress)
		End Function
		
		''' <summary>
		''' Sends both headers and returns the methods as an array of ShippingMethod objects.
		''' </summary>
		<SoapHeader("UsernameTokenValue"), _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetShippingMethods", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("RequestTokenValue")>  _
		Public Function GetShippingMethods() As ShippingMethod()
			Dim results() As Object = Me.Invoke("GetShippingMethods", New Object(-1) {})
			Return CType(results(0),ShippingMethod())
		End Function
		
		''' <summary>
		''' Begin half of GetShippingMethods; pair it with EndGetShippingMethods.
		''' </summary>
		Public Function BeginGetShippingMethods(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("GetShippingMethods", New Object(-1) {}, callback, asyncState)
		End Function
		
		Public Function EndGetShippingMethods(ByVal asyncResult As System.IAsyncResult) As ShippingMethod()
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),ShippingMethod())
		End Function
		
		''' <summary>
		''' Sends both headers and returns the user names as a string array.
		''' </summary>
		<SoapHeader("RequestTokenValue"), _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/GetUsernames", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("UsernameTokenValue")> _
		Public Function GetUsernames() As String()
			Dim results() As Object = Me.Invoke("GetUsernames", New Object(-1) {})
			Return CType(results(0),String())
		End Function
		
		''' <summary>
		''' Begin half of GetUsernames; pair it with EndGetUsernames.
		''' </summary>
		Public Function BeginGetUsernames(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("GetUsernames", New Object(-1) {}, callback, asyncState)
		End Function
		
		Public Function EndGetUsernames(ByVal asyncResult As System.IAsyncResult) As String()
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),String())
		End Function

		''' <summary>
		''' Sends the dataset and the options in the body, with both headers. The result is the
		''' ShipperDataset read from the response.
		''' </summary>
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/SendReceiveShipments", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("RequestTokenValue"), _
		SoapHeader("UsernameTokenValue")> _
		Public Function SendReceiveShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
			' The argument order, dataset then options, must match the parameter order.
			Dim results() As Object = Me.Invoke("SendReceiveShipments", New Object() {shipments, options})
			Return CType(results(0), ShipperDataset)
		End Function

		''' <summary>
		''' Begin half of SendReceiveShipments; pair it with EndSendReceiveShipments.
		''' </summary>
		Public Function BeginSendReceiveShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("SendReceiveShipments", New Object() {shipments, options}, callback, asyncState)
		End Function
		
		Public Function EndSendReceiveShipments(ByVal asyncResult As System.IAsyncResult) As ShipperDataset
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0), ShipperDataset)
		End Function
		
		''' <summary>
		''' Same message shape as SendReceiveShipments: a dataset and options in, a dataset back,
		''' both headers attached.
		''' </summary>
		<SoapHeader("RequestTokenValue"), _
		SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/SendShipments", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("UsernameTokenValue")> _
		Public Function SendShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset
			Dim results() As Object = Me.Invoke("SendShipments", New Object() {shipments, options})
			Return CType(results(0),ShipperDataset)
		End Function
		
		''' <summary>
		''' Begin half of SendShipments; pair it with EndSendShipments.
		''' </summary>
		Public Function BeginSendShipments(ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("SendShipments", New Object() {shipments, options}, callback, asyncState)
		End Function
		
		Public Function EndSendShipments(ByVal asyncResult As System.IAsyncResult) As ShipperDataset
			Dim results() As Object = Me.EndInvoke(asyncResult)
			Return CType(results(0),ShipperDataset)
		End Function
		
		''' <summary>
		''' A one-way-looking Sub: no value comes back and the Invoke result is ignored. Server
		''' faults still raise an exception here.
		''' </summary>
		<SoapDocumentMethod("http://galdevan.net/ShipperService/2005-12-05/UpdateShipperAddress", RequestNamespace:="http://galdevan.net/ShipperService/2005-12-05", ResponseNamespace:="http://galdevan.net/ShipperService/2005-12-05", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped), _
		SoapHeader("UsernameTokenValue"), _
		SoapHeader("RequestTokenValue")> _
		Public Sub UpdateShipperAddress(ByVal address As ShippingAddress)
			Me.Invoke("UpdateShipperAddress", New Object() {address})
		End Sub
		
		''' <summary>
		''' Begin half of UpdateShipperAddress.
		''' </summary>
		Public Function BeginUpdateShipperAddress(ByVal address As ShippingAddress, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginInvoke("UpdateShipperAddress", New Object() {address}, callback, asyncState)
		End Function
		
		''' <summary>
		''' Still needs to be called, even though nothing is returned, to finish the call and see
		''' any fault.
		''' </summary>
		Public Sub EndUpdateShipperAddress(ByVal asyncResult As System.IAsyncResult)
			Me.EndInvoke(asyncResult)
		End Sub
		
	End Class
	
	''' <summary>
	''' Header type written as its own element in the service namespace. Value holds the token text.
	''' Attributes on the header element that match no member are collected into AnyAttr.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05"), _
	XmlRoot([Namespace]:="http://galdevan.net/ShipperService/2005-12-05", IsNullable:=false)> _
	Public Class RequestToken
		Inherits SoapHeader
		
		Public Value As String
		
		<XmlAnyAttribute()>  _
		Public AnyAttr() As XmlAttribute
	End Class
	
	''' <summary>
	''' Options sent with the shipment operations. Each public field becomes a child element in the
	''' service namespace.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class SendReceiveOptions
		
		''' <summary>
		''' When left as Nothing, no filter element is written.
		''' </summary>
		Public DropShipperFilters() As String
		
		''' <summary>
		''' Boolean fields are value types, so they are always serialized, as False when not set.
		''' </summary>
		Public SendCustomerEmail As Boolean
		
		Public Style As String
		
		Public UpdateCustomerAddress As Boolean
		
		Public UpdatePaymentStatus As Boolean
	End Class
	
	''' <summary>
	''' Wraps a single ConflictType value in its own XML type. Because of the XmlInclude on the
	''' proxy, the serializer already knows this type.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class ConflictTypeWrapper
		
		Public InnerConflictType As ConflictType
	End Class

	''' <summary>
	''' One entry of the array returned by GetShippingMethods.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class ShippingMethod

		''' <summary>
		''' Always serialized, as False when unset.
		''' </summary>
		Public Active As Boolean

		Public Carrier As String

		''' <summary>
		''' Together with the carrier and method fields, this is what the service returns for each
		''' method.
		''' </summary>
		Public Key As String

		Public Method As String
	End Class
	
	''' <summary>
	''' Address used both as the result of GetShipperAddress and as the input to
	''' UpdateShipperAddress.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class ShippingAddress
		
		''' <summary>
		''' Declared as Object, so the serializer marks the runtime type in the XML. Only types the
		''' serializer knows can be assigned here.
		''' </summary>
		Public Key As Object
		
		Public FirstName As String
		
		Public MiddleInitial As String
		
		Public LastName As String
		
		Public CompanyName As String
		
		Public Street1 As String
		
		Public Street2 As String
		
		Public City As String
		
		Public State As String
		
		Public PostalCode As String
		
		Public Country As String
		
		Public PhoneNumber As String
		
		Public FaxNumber As String
		
		Public EmailAddress As String
		
		''' <summary>
		''' A value type, so it is always present in the XML, as False by default.
		''' </summary>
		Public IsResidential As Boolean
	End Class
	
	''' <summary>
	''' Result of GetVersionInformation: the service's name and version as plain strings.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class VersionInformation
		
		Public ServiceName As String
		
		Public ServiceVersion As String
	End Class
	
	''' <summary>
	''' Result of GetStoreInformation: four string fields, each written as its own element.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05")> _
	Public Class StoreInformation
		
		Public Email As String
		
		Public Name As String
		
		Public ProductName As String
		
		Public ProductVersion As String
	End Class
	
	''' <summary>
	''' The header behind UsernameTokenValue. The user name and password travel as plain child
	''' elements, and any other attributes on the element land in AnyAttr.
	''' </summary>
	<XmlType([Namespace]:="http://galdevan.net/ShipperService/2005-12-05"), _
	XmlRoot([Namespace]:="http://galdevan.net/ShipperService/2005-12-05", IsNullable:=false)> _
	Public Class UsernameToken
		Inherits SoapHeader
		
		Public Username As String
		
		Public Password As String
		
		<XmlAnyAttribute()>  _
		Public AnyAttr() As XmlAttribute
	End Class
	
End Namespace
