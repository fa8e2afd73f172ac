' Compresses the contents of chosen SOAP elements in responses and restores them in requests. The
' comma-separated MessageCompressionExtension.Messages setting lists element local names. For each
' match, the inner XML becomes UTF-8 bytes, is Deflated64-compressed and is written as Base64
' text; decompression undoes those steps in reverse. Both directions stream node by node between
' _oldstream and _newstream, and every other node is copied through WriteShallowNode.
Imports System.Web.Services.Protocols
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Configuration
Imports Xceed.Compression

'SoapExtension to compress/decompress messages (compress, then Base64)
Public Class MessageCompressionExtension
    Inherits XmlSoapExtension

    ''' <summary>
    ''' The framework calls this once per service type and passes the result to Initialize.
    ''' </summary>
    Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object

        Return ConfigurationSettings.AppSettings("MessageCompressionExtension.Messages")

    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)

        ' A missing setting makes GetInitializer return Nothing, which is rejected here. An empty
        ' setting is allowed and leaves _messages unchanged.
        If initializer Is Nothing Then Throw New ArgumentNullException("initializer")
        If CType(initializer,String) <> String.Empty Then
            ' Names are not trimmed: "Foo, Bar" yields " Bar", which never equals a LocalName, so
            ' list names without spaces after the commas.
            _messages = CType(initializer,String).Split(","c)
        End If

        Xceed.Compression.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

    End Sub

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)

        ' The request is decompressed before it is deserialized and the response compressed
        ' after it is serialized. The other two stages pass through, and any other stage throws.
        Select Case message.Stage

            Case SoapMessageStage.AfterDeserialize

            Case SoapMessageStage.AfterSerialize

                CompressMessage(message)

            Case SoapMessageStage.BeforeDeserialize

                DecompressMessage(message)

            Case SoapMessageStage.BeforeSerialize

            Case Else

                Throw New ArgumentException("Invalid stage in ProcessMessage.","message")

        End Select

    End Sub

    Private Sub CompressMessage(ByVal message As SoapMessage)

        ' Both streams are rewound, so the serialized response is read from the start of
        ' _newstream and rewritten from the start of _oldstream.
        If _oldstream.CanSeek Then _oldstream.Seek(0,SeekOrigin.Begin)
        If _newstream.CanSeek Then _newstream.Seek(0,SeekOrigin.Begin)

        Dim reader As XmlTextReader = New XmlTextReader(_newstream)
        ' Only significant whitespace is reported, and a Nothing XmlResolver stops external DTDs
        ' and entities from being fetched while reading.
        reader.WhitespaceHandling = WhitespaceHandling.Significant
        reader.XmlResolver = Nothing
        Dim writer As XmlTextWriter = New XmlTextWriter(_oldstream, GetResponseEncoding())
        writer.Formatting = Formatting.None
        Dim advanced As Boolean = False

        ' The EOF check covers the case where ReadInnerXml already reached the end of input.
        ' Example with Messages "Body" and input <A><Body>x</Body><C/></A>: A is copied, Body's
        ' content becomes Base64, then C is handled on the next pass.
        Do While (advanced AndAlso Not reader.EOF) OrElse reader.Read()
            advanced = False

            If reader.NodeType = XmlNodeType.Element AndAlso _
               Array.IndexOf(_messages,reader.LocalName) > -1 Then

                writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                writer.WriteAttributes(reader, True)

                ' ReadInnerXml leaves the reader on the node after the end tag. That node is
                ' handled by the next pass of the loop, without another Read.
                Dim innerxml As String = reader.ReadInnerXml()
                ' UTF-8 is used whatever the response encoding is, and DecompressMessage decodes
                ' with UTF-8 too, so the two must stay matched.
                Dim messageBytes As Byte() = Encoding.UTF8.GetBytes(innerxml)
                Dim compressedBytes As Byte() = Xceed.Compression.QuickCompression.Compress(messageBytes, Xceed.Compression.CompressionMethod.Deflated64, Xceed.Compression.CompressionLevel.Normal)
                ' Base64 contains only letters, digits, '+', '/' and '=', so WriteString needs no
                ' escaping for it.
                Dim compressedText As String = Convert.ToBase64String(compressedBytes)

                writer.WriteString(compressedText)
                ' A full end tag is written even when the Base64 text is empty.
                writer.WriteFullEndElement()

                advanced = True

            Else
                WriteShallowNode(reader,writer)
            End If

        Loop

        writer.Flush()

        ' Rewound so whatever reads _oldstream next starts at the first byte of the compressed
        ' message.
        If _oldstream.CanSeek Then _oldstream.Seek(0,SeekOrigin.Begin)

    End Sub

    Private Sub DecompressMessage(ByVal message As SoapMessage)

        If _oldstream.CanSeek Then _oldstream.Seek(0, SeekOrigin.Begin)
        If _newstream.CanSeek Then _newstream.Seek(0, SeekOrigin.Begin)

        Dim reader As XmlTextReader = New XmlTextReader(_oldstream)
        reader.WhitespaceHandling = WhitespaceHandling.Significant
        reader.XmlResolver = Nothing
        ' The restored request goes into _newstream, the opposite direction from CompressMessage.
        Dim writer As XmlTextWriter = New XmlTextWriter(_newstream, GetRequestEncoding())
        writer.Formatting = Formatting.None

        Do While reader.Read()

            If reader.NodeType = XmlNodeType.Element AndAlso _
               Array.IndexOf(_messages, reader.LocalName) > -1 Then

                writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                writer.WriteAttributes(reader, True)

                ' ReadString gathers the element's text and leaves the reader on its end tag,
                ' which the WriteShallowNode call below then copies.
                Dim compressedText As String = reader.ReadString()
                Dim compressedBytes As Byte() = Convert.FromBase64String(compressedText)
                Dim messageBytes As Byte() = Xceed.Compression.QuickCompression.Decompress(compressedBytes, Xceed.Compression.CompressionMethod.Deflated64)
                Dim messageText As String = Encoding.UTF8.GetString(messageBytes)
                
                ' WriteRaw emits the restored markup as is; WriteString would turn its angle
                ' brackets into entities.
                writer.WriteRaw(messageText)

                WriteShallowNode(reader,writer)

            Else
                WriteShallowNode(reader,writer)
            End If

        Loop

        writer.Flush()

        ' Rewound so deserialization reads the decompressed request from its start.
        If _newstream.CanSeek Then _newstream.Seek(0, SeekOrigin.Begin)

    End Sub

End Class
