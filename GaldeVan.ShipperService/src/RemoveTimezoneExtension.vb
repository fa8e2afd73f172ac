' Shortens the text of chosen child elements inside chosen SOAP response elements and passes
' requests through unchanged. Two comma-separated settings give the outer element names and the
' inner element names. After serialization, the response is streamed from _newstream to
' _oldstream. Matching inner elements are cut to at most 27 characters, and all other nodes are
' copied through WriteShallowNode.
Imports System.Web.Services.Protocols
Imports System.IO
Imports System.Xml
Imports System.Configuration

'SoapExtension to remove Timezone info from LocalNames
Public Class RemoveTimezoneExtension
    Inherits XmlSoapExtension

    ''' <summary>
    ''' Starts as an empty array, so no inner element matches when the LocalNames setting is empty
    ''' or missing.
    ''' </summary>
    Private _localNames As String() = New String(-1){}

    Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object

        Dim messages As String = ConfigurationSettings.AppSettings("RemoveTimezoneExtension.Messages")
        Dim localNames As String = ConfigurationSettings.AppSettings("RemoveTimezoneExtension.LocalNames")
        ' Either entry is Nothing when its setting is absent, but the array itself is never
        ' Nothing, so Initialize's null check does not catch a missing key.
        Return New String(){messages, localNames}

    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)

        If initializer Is Nothing Then Throw New ArgumentNullException("initializer")

        Dim initializers As String() = initializer
        Dim messages As String = initializers(0)
        Dim localNames as String = initializers(1)

        ' In Visual Basic a Nothing string compares equal to String.Empty, so a missing setting
        ' also skips the split.
        If messages <> String.Empty Then
            _messages = messages.Split(","c)
        End If

        If localNames <> String.Empty Then
            ' Not trimmed, so names must be listed without spaces around the commas.
            _localNames = localNames.Split(","c)
        End If

    End Sub

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)

        Try
            Select Case message.Stage

                Case SoapMessageStage.AfterDeserialize

                Case SoapMessageStage.AfterSerialize

                    ' The serialized response is rewritten into the outgoing stream.
                    RemoveTimezone(message)

                Case SoapMessageStage.BeforeDeserialize

                    ' The request is copied through unchanged for deserialization.
                    CopyStream(_oldstream,_newstream)

                Case SoapMessageStage.BeforeSerialize

                Case Else

                    Throw New ArgumentException("Invalid stage in ProcessMessage.","message")

            End Select
        Catch e As Exception
            Throw
        End Try

    End Sub

    Private Sub RemoveTimezone(ByVal message As SoapMessage)

        If _oldstream.CanSeek Then _oldstream.Seek(0,SeekOrigin.Begin)
        If _newstream.CanSeek Then _newstream.Seek(0,SeekOrigin.Begin)

        Dim reader As XmlTextReader = New XmlTextReader(_newstream)
        reader.WhitespaceHandling = WhitespaceHandling.Significant
        reader.XmlResolver = Nothing
        Dim writer As XmlTextWriter = New XmlTextWriter(_oldstream, GetResponseEncoding())
        writer.Formatting = Formatting.None

        Do While reader.Read()

            If reader.NodeType = XmlNodeType.Element AndAlso _
            Array.IndexOf(_messages, reader.LocalName) > -1 Then

                Dim messagename As String = reader.LocalName

                writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                writer.WriteAttributes(reader, True)

                ' Reads up to the next node that has the message's own local name, normally its
                ' end tag. That tag is not copied, because WriteFullEndElement closes the element
                ' instead. A nested element of the same name also ends this loop.
                Do While reader.Read() And reader.LocalName <> messagename

                    If Array.IndexOf(_localNames, reader.LocalName) > -1 Then

                        ' ReadString leaves the reader on the inner element's end tag, so the next
                        ' Read moves past it and WriteElementString writes both tags itself.
                        Dim timestamp As String = reader.ReadString()

                        ' Text over 27 characters keeps only its first 27: a 33-character value
                        ' loses its last 6, while a 20-character value is written whole.
                        If timestamp.Length > 27 Then
                            ' Written by local name only, without the reader's prefix or
                            ' namespace.
                            writer.WriteElementString(reader.LocalName, timestamp.Substring(0,27))
                        Else
                            writer.WriteElementString(reader.LocalName, timestamp)
                        End If
                    Else
                        WriteShallowNode(reader, writer)
                    End If

                Loop

                writer.WriteFullEndElement()

            Else

                WriteShallowNode(reader,writer)

            End If

        Loop

        writer.Flush()

        ' Rewound so the rewritten response is read from its start.
        If _oldstream.CanSeek Then _oldstream.Seek(0,SeekOrigin.Begin)

    End Sub

End Class
