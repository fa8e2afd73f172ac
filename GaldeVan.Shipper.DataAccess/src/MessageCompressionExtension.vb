Imports System
Imports System.IO
Imports System.Text
Imports System.Configuration
Imports System.Xml
Imports System.Convert
Imports System.Web.Services.Protocols
Imports Xceed.Compression.Licenser
Imports Xceed.Compression.QuickCompression
Imports Xceed.Compression

''' <summary>
''' Replaces the content of configured elements with Base64 of their Deflate64-compressed UTF-8
''' inner XML on outgoing messages, and restores it on incoming ones. Both ends must list the same
''' element names.
''' </summary>
Public Class MessageCompressionExtension
    Inherits XmlSoapExtension

    Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object
        ' Comma-separated local names, matched exactly and case-sensitively with no trimming, so
        ' "A, B" yields " B".
        Return ConfigurationSettings.AppSettings("MessageCompressionExtension.Messages")
    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)
        ' A missing setting reaches here as Nothing and throws. An empty one leaves _messages
        ' unchanged.
        If initializer Is Nothing Then
            Throw New ArgumentNullException("initializer")
        End If
        If CStr(initializer) <> String.Empty Then
            _messages = CType(initializer, String).Split(","c)
        End If

        'Set the license key set to get a full license
        Xceed.Compression.Licenser.LicenseKey = "<XCEED_LICENSE_KEY>"
    End Sub

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        ' Compression runs at AfterSerialize and decompression at BeforeDeserialize. The other two
        ' stages pass through.
        Select Case message.Stage
            Case SoapMessageStage.AfterDeserialize
                'Do Nothing
            Case SoapMessageStage.AfterSerialize
                CompressMessage(message)
            Case SoapMessageStage.BeforeDeserialize
                DecompressMessage(message)
            Case SoapMessageStage.BeforeSerialize
                'Do Nothing
            Case Else
                Throw New ArgumentException("Invalid stage in ProcessMessage.", "message")
        End Select

    End Sub

    Private Sub CompressMessage(ByVal message As SoapMessage)

        If _oldstream.CanSeek Then

            'Rewind to the start of the stream

            _oldstream.Seek(0, SeekOrigin.Begin)

        End If

        If _newstream.CanSeek Then

            'Rewind to the start of the stream

            _newstream.Seek(0, SeekOrigin.Begin)

        End If

        'Create the XmlTextReader and set the WhitespaceHandling property to All. 

        'When the XmlSoapExtension initializes the SoapMessage, it creates an XmlTextReader

        'responsible for reading the SoapMessage, but sets the WhitespaceHandling to None.

        'This filters out whitespace-only text nodes. If performing no other changes to

        'the SoapMessage, the new stream is populated using the WhitespaceHandling setting

        'of the existing XmlTextReader, so all whitespace nodes are filtered out.

        'While not a problem for the XmlSerializer, WSE is very particular about the 

        'position of its keys, and whitespace used for formatting SoapMessage makes WSE

        'choke on the SoapMessage.

        Dim reader As New XmlTextReader(_newstream)

        reader.WhitespaceHandling = WhitespaceHandling.All


        'Create the XmlTextWriter, setting the formatting to none for the same reasons

        'as above for the XmlTextReader.

        Dim writer As New XmlTextWriter(_oldstream, System.Text.Encoding.UTF8)

        writer.Formatting = Formatting.None

        Dim advanced As Boolean = False

        Do While ((advanced AndAlso Not reader.EOF) OrElse reader.Read())
            advanced = False
            If reader.NodeType = XmlNodeType.Element Then
                ' Matching uses the local name only, so a listed name is compressed in any
                ' namespace and at any depth.
                If Array.IndexOf(_messages, reader.LocalName) > -1 Then

                    'Find the end tag and add the compressed message
                    writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                    writer.WriteAttributes(reader, True)
                    ' ReadInnerXml consumes through the end tag and leaves the reader on the next
                    ' node, which the next pass of the loop handles. The element is closed by
                    ' WriteFullEndElement instead.
                    Dim innerXml As String = reader.ReadInnerXml()
                    Dim messageBytes As Byte() = Encoding.UTF8.GetBytes(innerXml)
                    ' Method and level must match the Decompress call; both sides must use
                    ' Deflated64.
                    Dim compressedBytes As Byte() = Xceed.Compression.QuickCompression.Compress(messageBytes, CompressionMethod.Deflated64, CompressionLevel.Normal)
                    ' Base64 grows data by 4 characters per 3 bytes, so 300 compressed bytes
                    ' become 400 characters.
                    Dim compressedText As String = ToBase64String(compressedBytes)
                    writer.WriteString(compressedText)
                    writer.WriteFullEndElement()

                    advanced = True
                Else

                    'Not a target--just write it out 1:1
                    WriteShallowNode(reader, writer)
                End If
            Else
                WriteShallowNode(reader, writer)
            End If
        Loop

        writer.Flush()

        If _oldstream.CanSeek Then

            'Rewind to the start of the stream

            _oldstream.Seek(0, SeekOrigin.Begin)

        End If

    End Sub

    Private Sub DecompressMessage(ByVal message As SoapMessage)

        If _oldstream.CanSeek Then

            'Rewind to the start of the stream

            _oldstream.Seek(0, SeekOrigin.Begin)

        End If

        If _newstream.CanSeek Then

            'Rewind to the start of the stream

            _newstream.Seek(0, SeekOrigin.Begin)

        End If


        'Create the XmlTextReader and set the WhitespaceHandling property to All. 

        'When the XmlSoapExtension initializes the SoapMessage, it creates an XmlTextReader

        'responsible for reading the SoapMessage, but sets the WhitespaceHandling to None.

        'This filters out whitespace-only text nodes. If performing no other changes to

        'the SoapMessage, the new stream is populated using the WhitespaceHandling setting

        'of the existing XmlTextReader, so all whitespace nodes are filtered out.

        'While not a problem for the XmlSerializer, WSE is very particular about the 

        'position of its keys, and whitespace used for formatting SoapMessage makes WSE

        'choke on the SoapMessage.

        Dim reader As New XmlTextReader(_oldstream)

        reader.WhitespaceHandling = WhitespaceHandling.All


        'Create the XmlTextWriter, setting the formatting to none for the same reasons

        'as above for the XmlTextReader.

        Dim writer As New XmlTextWriter(_newstream, Encoding.UTF8)

        writer.Formatting = Formatting.None


        Do While (reader.Read())

            If reader.NodeType = XmlNodeType.Element Then

                If Array.IndexOf(_messages, reader.LocalName) > -1 Then


                    'Skip to the Base64 encoded message.

                    writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                    writer.WriteAttributes(reader, True)
                    ' ReadString stops on the element's end tag, and WriteShallowNode then writes
                    ' that tag to close the element.
                    Dim compressedText As String = reader.ReadString()
                    Dim compressedBytes As Byte() = FromBase64String(compressedText)
                    Dim messageBytes As Byte() = Xceed.Compression.QuickCompression.Decompress(compressedBytes, CompressionMethod.Deflated64)
                    Dim messageText As String = Encoding.UTF8.GetString(messageBytes)
                    ' WriteRaw inserts the restored XML unescaped, so it is parsed as markup
                    ' rather than text.
                    writer.WriteRaw(messageText)

                    WriteShallowNode(reader, writer)
                Else

                    'Not a target--just write it out 1:1

                    WriteShallowNode(reader, writer)

                End If
            Else
                WriteShallowNode(reader, writer)
            End If
        Loop

        writer.Flush()

        'Rewind the new stream to the start

        If _newstream.CanSeek Then

            ' Rewound so deserialization reads the rewritten message from the start.
            _newstream.Seek(0, SeekOrigin.Begin)

        End If

    End Sub

End Class
