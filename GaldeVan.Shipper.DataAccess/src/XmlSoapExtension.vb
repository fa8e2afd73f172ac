''' <summary>
''' Provides funtionaltity for SOAP extensions
''' </summary>
Public Class XmlSoapExtension
    Inherits System.Web.Services.Protocols.SoapExtension
    Implements System.IDisposable

    Protected _oldstream As System.IO.Stream
    Protected _newstream As System.IO.Stream

    Protected _messages As String() = New String() {}
    ''' <summary>
    ''' Guards Dispose(Boolean) so the stream cleanup runs at most once for an instance.
    ''' </summary>
    Private _disposed As Boolean = False

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Keeps the incoming stream and returns a new in-memory buffer, so the SOAP pipeline works
    ''' against the buffer while the original stays reachable through _oldstream; each call replaces
    ''' both fields.
    ''' </summary>
    Public Overloads Overrides Function ChainStream(ByVal stream As System.IO.Stream) As System.IO.Stream
        _oldstream = stream
        _newstream = New System.IO.MemoryStream()
        Return _newstream
    End Function

    ''' <summary>
    ''' Both GetInitializer overloads return Nothing, so Initialize receives Nothing and no per-type
    ''' or per-method setup is kept.
    ''' </summary>
    Public Overloads Overrides Function GetInitializer(ByVal serviceType As Type) As Object
        Return Nothing
    End Function

    Public Overloads Overrides Function GetInitializer( _
        ByVal methodInfo As System.Web.Services.Protocols.LogicalMethodInfo, _
        ByVal attribute As System.Web.Services.Protocols.SoapExtensionAttribute) As Object
        Return Nothing
    End Function

    Public Overloads Overrides Sub Initialize(ByVal initializer As Object)
        Return
    End Sub

    ''' <summary>
    ''' Returns at every message stage without moving data between _oldstream and _newstream.
    ''' </summary>
    Public Overloads Overrides Sub ProcessMessage(ByVal message As System.Web.Services.Protocols.SoapMessage)
        Return
    End Sub

    ''' <summary>
    ''' Rewinds each seekable stream first so the copy covers the whole content, then rewinds the
    ''' destination so its next reader starts at the beginning; a non-seekable stream is used from
    ''' its current position. Example: a buffer just written up to position 120 is read from 0,
    ''' where reading from 120 would give an empty string.
    ''' </summary>
    Protected Sub CopyStream(ByVal source As System.IO.Stream, ByVal destination As System.IO.Stream)
        If source.CanSeek Then
            source.Seek(0, System.IO.SeekOrigin.Begin)
        End If

        If destination.CanSeek Then
            destination.Seek(0, System.IO.SeekOrigin.Begin)
        End If

        Dim reader As New System.IO.StreamReader(source)
        Dim writer As New System.IO.StreamWriter(destination)
        ' The whole source is read into one string, so memory use grows with message size.
        writer.Write(reader.ReadToEnd())
        ' Pushes the writer's buffered characters into destination before it is rewound; without
        ' this the destination could be left partial.
        writer.Flush()

        If destination.CanSeek Then
            destination.Seek(0, System.IO.SeekOrigin.Begin)
        End If
    End Sub

    ''' <summary>
    ''' Process the start of a node
    ''' </summary>
    Protected Sub WriteShallowNode(ByVal reader As System.Xml.XmlReader, _
        ByVal writer As System.Xml.XmlWriter)
        ' Check parameters
        If reader Is Nothing Then
            Throw New System.ArgumentNullException("reader")
        End If
        If writer Is Nothing Then
            Throw New System.ArgumentNullException("writer")
        End If
        ' Check node type
        Select Case reader.NodeType
            ' Copies only the current node, not its children, so the caller must advance the
            ' reader and call again for each node. Empty elements are closed here at once because
            ' the reader produces no EndElement node for them.
            Case System.Xml.XmlNodeType.Element
                ' Write element start and attributes
                writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                ' True also copies default attributes supplied by a DTD or schema.
                writer.WriteAttributes(reader, True)
                ' Write end element if necessary
                If reader.IsEmptyElement Then
                    writer.WriteEndElement()
                End If
            Case System.Xml.XmlNodeType.Text
                ' Write text
                writer.WriteString(reader.Value)
            Case System.Xml.XmlNodeType.Whitespace, System.Xml.XmlNodeType.SignificantWhitespace
                ' Write whitespace
                writer.WriteWhitespace(reader.Value)
            Case System.Xml.XmlNodeType.CDATA
                ' Write CData section
                writer.WriteCData(reader.Value)
            Case System.Xml.XmlNodeType.EntityReference
                ' Write entity reference
                writer.WriteEntityRef(reader.Name)
            ' An XML declaration is written as a processing instruction named xml; node types not
            ' listed here produce no output.
            Case System.Xml.XmlNodeType.ProcessingInstruction, System.Xml.XmlNodeType.XmlDeclaration
                ' Write processing instruction
                writer.WriteProcessingInstruction(reader.Name, reader.Value)
            ' PUBLIC and SYSTEM are read as attributes of the DocumentType node, and Value holds
            ' the internal subset.
            Case System.Xml.XmlNodeType.DocumentType
                ' Write document type
                writer.WriteDocType(reader.Name, reader.GetAttribute("PUBLIC"), _
                    reader.GetAttribute("SYSTEM"), reader.Value)
            Case System.Xml.XmlNodeType.Comment
                ' Write comment
                writer.WriteComment(reader.Value)
            ' Always writes a separate closing tag, so an element with no content comes out as a
            ' start tag and end tag rather than a self-closing one.
            Case System.Xml.XmlNodeType.EndElement
                ' Write end element
                writer.WriteFullEndElement()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup path, then tells the garbage collector not to finalize this object.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' Perform class cleanup
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' With disposing True both streams are disposed and cleared; with False only the flag is set,
    ''' and later calls do nothing either way.
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not _disposed Then
            If disposing Then
                ' Dispose of streams if not null
                If _oldstream IsNot Nothing Then
                    If TypeOf _oldstream Is System.IDisposable Then
                        _oldstream.Dispose()
                    End If
                    _oldstream = Nothing
                End If
                If _newstream IsNot Nothing Then
                    If TypeOf _newstream Is System.IDisposable Then
                        _newstream.Dispose()
                    End If
                    _newstream = Nothing
                End If
            End If
            _disposed = True
        End If
    End Sub

End Class
