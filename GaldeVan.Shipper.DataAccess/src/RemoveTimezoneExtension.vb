Imports System
Imports System.Configuration
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Web.Services.Protocols


''' <summary>
''' Outgoing SOAP extension that cuts timestamp text inside configured elements to 27 characters,
''' dropping a trailing time-zone offset. Incoming messages are copied through unchanged.
''' </summary>
Public Class RemoveTimezoneExtension
    Inherits XmlSoapExtension

    ''' <summary>
    ''' Starts empty so that no element matches when the setting is blank.
    ''' </summary>
    Private _localNames() As String = New String() {}

    Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object
        Dim messageList As String = ConfigurationSettings.AppSettings("RemoveTimezoneExtension.Messages")
        Dim localNamesList As String = ConfigurationSettings.AppSettings("RemoveTimezoneExtension.LocalNames")
        ' Order matters: Initialize reads the message names from index 0 and the local names from
        ' index 1.
        Dim configList(1) As String
        configList(0) = messageList
        configList(1) = localNamesList
        Return configList
    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)
        If initializer Is Nothing Then
            Throw New ArgumentNullException("initializer")
        End If
        Dim messages As String = CType(initializer, String())(0)
        Dim localNames As String = CType(initializer, String())(1)

        ' A missing key gives Nothing, which equals String.Empty here, so the field keeps its
        ' default.
        If messages <> String.Empty Then
            _messages = messages.Split(","c)
        End If

        If localNames <> String.Empty Then
            _localNames = localNames.Split(","c)
        End If
    End Sub

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        Try
            Select Case message.Stage
                Case SoapMessageStage.AfterDeserialize

                Case SoapMessageStage.AfterSerialize
                    RemoveTimezone(message)

                Case SoapMessageStage.BeforeDeserialize

                    'Translate the received message into the original stream
                    '    to be handled as normal.
                    CopyStream(_oldstream, _newstream)

                Case SoapMessageStage.BeforeSerialize

                Case Else
                    Throw New ArgumentException("Invalid stage in ProcessMessage.", "message")

            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub RemoveTimezone(ByVal message As SoapMessage)

        If _oldstream.CanSeek Then
            _oldstream.Seek(0, SeekOrigin.Begin)
        End If

        If _newstream.CanSeek Then
            _newstream.Seek(0, SeekOrigin.Begin)
        End If

        ' Create the XmlTextReader and set the WhiteSpace property to
        ' All so comments are properly preserved with only 1 CR between nodes            
        Dim reader As New XmlTextReader(_newstream)
        reader.WhitespaceHandling = WhitespaceHandling.All

        ' Create the XmlTextWriter, setting the formatting to none for the same reasons
        ' as above for the XmlTextReader.
        Dim writer As New XmlTextWriter(_oldstream, System.Text.Encoding.UTF8)
        writer.Formatting = Formatting.None

        Do While (reader.Read())
            If reader.NodeType = XmlNodeType.Element Then
                If Array.IndexOf(_messages, reader.LocalName) > -1 Then

                    'Need to find all the elements w/ the specified local names do not use the end node as a target as
                    'these elements will be nested sometimes.
                    Dim endNodeName As String = reader.LocalName

                    ' Start section
                    writer.WriteStartElement(reader.Prefix, reader.LocalName, reader.NamespaceURI)
                    writer.WriteAttributes(reader, True)

                    'Read loop to do the changes that need to be done.
                    While reader.Read() And reader.LocalName <> endNodeName
                        'Need to find all the elements w/ the specified local names do not use the end node as a target as
                        'these elements will be nested sometimes.

                        If (Array.IndexOf(_localNames, reader.LocalName) > -1) Then
                            'This is a node in the targets array process it.
                            'Always read to get the child data in these specified nodes.
                            Dim timestamp As String = reader.ReadString()

                            ' The pattern yyyy-MM-ddTHH:mm:ss.fffffff is exactly 27 characters, so
                            ' an offset such as "+02:00" (6 characters) after it is cut off.
                            ' Shorter values, such as those with fewer fractional digits, are
                            ' written whole even if they carry an offset.
                            If timestamp.Length > 27 Then
                                ' Take all but the last 6 characters
                                writer.WriteElementString(reader.LocalName, timestamp.Substring(0, 27))
                            Else
                                'Write the entire string
                                writer.WriteElementString(reader.LocalName, timestamp)
                            End If

                        Else
                            'Not a target--just write it out 1:1
                            WriteShallowNode(reader, writer)
                        End If


                    End While

                    ' Same the end tag and go on
                    writer.WriteFullEndElement()

                Else
                    'Not a target--just write it out 1:1
                    WriteShallowNode(reader, writer)

                End If
            Else
                ' Nodes outside the listed elements are copied as they are.
                WriteShallowNode(reader, writer)
            End If
        Loop


        writer.Flush()

        If _oldstream.CanSeek Then
            _oldstream.Seek(0, SeekOrigin.Begin)
        End If

    End Sub


End Class
