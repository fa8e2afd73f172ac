Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

''' <summary>
''' A user setting that is either left at its default (the options the client sends are kept) or
''' set to True or False. Written in XML as the element text "Default", "True" or "False"; ToString
''' gives the same text, which the editor's radio lists use as item values.
''' </summary>
Public Class DefaultableBoolean
    Implements IXmlSerializable

    Private _isDefault As Boolean = True
    Private _value As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(ByVal value As Boolean)
        _isDefault = False
        _value = value
    End Sub

    Public Shared ReadOnly Property [Default]() As DefaultableBoolean
        Get
            Return New DefaultableBoolean()
        End Get
    End Property

    Public ReadOnly Property IsDefault() As Boolean
        Get
            Return _isDefault
        End Get
    End Property

    Public ReadOnly Property Value() As Boolean
        Get
            Return _value
        End Get
    End Property

    ''' <summary>
    ''' "Default" gives the default; any other text must be a Boolean.
    ''' </summary>
    Public Shared Function Parse(ByVal text As String) As DefaultableBoolean
        If text.Trim() = "Default" Then Return DefaultableBoolean.Default
        Return New DefaultableBoolean(Boolean.Parse(text.Trim()))
    End Function

    Public Overrides Function ToString() As String
        If _isDefault Then Return "Default"
        Return _value.ToString()
    End Function

    Private Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Private Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        Dim parsed As DefaultableBoolean = Parse(reader.ReadElementContentAsString())
        _isDefault = parsed._isDefault
        _value = parsed._value
    End Sub

    Private Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        writer.WriteString(Me.ToString())
    End Sub
End Class

''' <summary>
''' A user setting that is either left at its default or set to a text (the style sheet URL).
''' Written in XML as an element that is empty for the default; ToString gives the text.
''' </summary>
Public Class DefaultableString
    Implements IXmlSerializable

    Private _value As String = Nothing

    Public Sub New()
    End Sub

    Public Sub New(ByVal value As String)
        _value = value
    End Sub

    Public Shared ReadOnly Property [Default]() As DefaultableString
        Get
            Return New DefaultableString()
        End Get
    End Property

    Public ReadOnly Property IsDefault() As Boolean
        Get
            Return _value Is Nothing
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return _value
        End Get
    End Property

    Public Overrides Function ToString() As String
        If _value Is Nothing Then Return String.Empty
        Return _value
    End Function

    Private Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Private Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        Dim text As String = reader.ReadElementContentAsString()
        If text = String.Empty Then
            _value = Nothing
        Else
            _value = text
        End If
    End Sub

    Private Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        If Not _value Is Nothing Then writer.WriteString(_value)
    End Sub
End Class
