Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization
Imports GaldeVan.ShipperService

''' <summary>
''' Serves a ShipperService object over SOAP on 127.0.0.1, for the desktop's own calls: each
''' request's headers and parameters are read into the object, its web method called and the
''' answer (or the fault) written back. Under refused/ every request gets a new object, made as
''' the service's page makes it, which the licence refuses.
''' </summary>
Friend Class SoapEndpoint
    ''' <summary>
    ''' Parameters are read from this namespace, and the Response and Result elements are written in
    ''' it.
    ''' </summary>
    Private Const NS As String = "http://galdevan.net/ShipperService/2005-12-05"
    Private Const SOAP As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared _url As String

    ''' <summary>
    ''' Starts one listener per domain on a free loopback port and serves it with the given service.
    ''' Later calls return the same URL and keep serving the first service object.
    ''' </summary>
    Friend Shared Function Start(ByVal licensed As ShipperServiceBase) As String
        If _url IsNot Nothing Then Return _url
        Dim url As String = "http://" & FreeAddress() & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(url)
        listener.Start()
        ' GetContext blocks until a request arrives, so requests are answered one at a time, in
        ' arrival order, on this one thread.
        Dim serve As New Threading.Thread(Sub()
                                              Do
                                                  Answer(listener.GetContext(), licensed)
                                              Loop
                                          End Sub)
        ' A background thread does not keep the process alive once the tests end.
        serve.IsBackground = True
        serve.Start()
        _url = url
        Return url
    End Function

    ''' <summary>127.0.0.1 and a port that nothing listens on.</summary>
    Friend Shared Function FreeAddress() As String
        ' Port 0 lets the operating system choose an unused port. The probe is stopped so that the
        ' caller can bind that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreeAddress = "127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Uses the element's own name and namespace as the serializer root so that the element is
    ''' accepted. A missing element gives Nothing, which becomes a Nothing argument or header.
    ''' </summary>
    Private Shared Function Read(ByVal element As XmlElement, ByVal type As Type) As Object
        If element Is Nothing Then Return Nothing
        Dim root As New XmlRootAttribute(element.LocalName) With {.Namespace = element.NamespaceURI}
        Return New XmlSerializer(type, root).Deserialize(New XmlNodeReader(element))
    End Function

    Private Shared Sub Answer(ByVal context As HttpListenerContext, ByVal licensed As ShipperServiceBase)
        ' Each request gets a fresh HttpContext for the service page, for service code that reads
        ' HttpContext.Current.
        HttpContext.Current = New HttpContext(New System.Web.Hosting.SimpleWorkerRequest("shipperservice1.asmx", String.Empty, New StringWriter()))
        Dim request As New XmlDocument()
        request.Load(context.Request.InputStream)
        Dim names As New XmlNamespaceManager(request.NameTable)
        names.AddNamespace("soap", SOAP)
        Dim method As XmlElement = CType(request.SelectSingleNode("/soap:Envelope/soap:Body/*", names), XmlElement)
        Dim body As New StringWriter()
        Try
            ' Under /refused/ each request builds a new service the way its page does, without the
            ' test licence. Other paths share the licensed object, so its headers persist between
            ' calls.
            Dim service As ShipperServiceBase = If(context.Request.Url.AbsolutePath.Contains("/refused/"), New Bvc5.ShipperService(), licensed)
            For Each header As XmlElement In request.SelectNodes("/soap:Envelope/soap:Header/*", names)
                For Each field As FieldInfo In GetType(ShipperServiceBase).GetFields()
                    ' Each header is assigned to the public ShipperServiceBase field whose type
                    ' name equals the header element's local name.
                    If field.FieldType.Name = header.LocalName Then field.SetValue(service, Read(header, field.FieldType))
                Next
            Next
            ' The web method is chosen by the body element's local name. Each parameter is read
            ' from the child element of the same name in the service namespace.
            Dim web As MethodInfo = service.GetType().GetMethod(method.LocalName)
            Dim values As New List(Of Object)
            For Each parameter As ParameterInfo In web.GetParameters()
                values.Add(Read(method(parameter.Name, NS), parameter.ParameterType))
            Next
            Dim result As Object = web.Invoke(service, values.ToArray())
            Using writer As XmlWriter = XmlWriter.Create(body, New XmlWriterSettings With {.OmitXmlDeclaration = True})
                writer.WriteStartElement(method.LocalName & "Response", NS)
                ' A method that returns nothing, or returns Nothing, gets an empty Response
                ' element.
                If web.ReturnType IsNot GetType(Void) AndAlso result IsNot Nothing Then
                    Dim serializer As New XmlSerializer(web.ReturnType, New XmlRootAttribute(method.LocalName & "Result") With {.Namespace = NS})
                    serializer.Serialize(writer, result)
                End If
                writer.WriteEndElement()
            End Using
        Catch ex As Exception
            ' The fault carries the service method's own message, unwrapped from the reflection
            ' wrapper and escaped for XML.
            If TypeOf ex Is TargetInvocationException Then ex = ex.InnerException
            context.Response.StatusCode = 500
            body = New StringWriter()
            body.Write("<soap:Fault><faultcode>soap:Server</faultcode><faultstring>{0}</faultstring></soap:Fault>", System.Security.SecurityElement.Escape(ex.Message))
        End Try
        context.Response.ContentType = "text/xml; charset=utf-8"
        ' The envelope is assembled as text around either the result or the fault.
        Dim answer() As Byte = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SOAP & """><soap:Body>" & body.ToString() & "</soap:Body></soap:Envelope>")
        context.Response.OutputStream.Write(answer, 0, answer.Length)
        context.Response.Close()
    End Sub
End Class
