Imports System.Xml

''' <summary>
''' Writes an exception and its inner exceptions as an XML document (the admin page's
''' ShipperServiceErrors.config).
''' </summary>
Public Class ExceptionInfo
    Private _exception As Exception
    ''' <summary>
    ''' Captured once in the constructor, so the written time is when the exception was wrapped, not
    ''' when Write is called.
    ''' </summary>
    Private _time As DateTime

    Public Sub New(ByVal ex As Exception)
        _exception = ex
        _time = DateTime.Now
    End Sub

    ''' <summary>
    ''' Writes one complete document, so the writer should be fresh and not already inside a
    ''' document; a Nothing exception gives an exceptionInfo element holding only its attributes.
    ''' </summary>
    Public Sub Write(ByVal writer As XmlWriter)
        writer.WriteStartDocument()
        writer.WriteStartElement("exceptionInfo")
        ' RoundtripKind keeps the local offset of DateTime.Now in the text.
        writer.WriteAttributeString("time", XmlConvert.ToString(_time, XmlDateTimeSerializationMode.RoundtripKind))
        writer.WriteAttributeString("machine", Environment.MachineName)
        writer.WriteAttributeString("user", Environment.UserName)
        writer.WriteAttributeString("assembly", GetType(ExceptionInfo).Assembly.FullName)
        ' The inner-exception chain comes out nested: each inner exception element sits inside its
        ' outer one.
        WriteException(writer, _exception)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Flush()
    End Sub

    Private Shared Sub WriteException(ByVal writer As XmlWriter, ByVal ex As Exception)
        If ex Is Nothing Then Return
        writer.WriteStartElement("exception")
        writer.WriteAttributeString("type", ex.GetType().FullName)
        writer.WriteElementString("message", ex.Message)
        writer.WriteElementString("source", ex.Source)
        writer.WriteElementString("stackTrace", ex.StackTrace)
        ' Recursing before the end tag is what nests the elements; a Nothing inner exception ends
        ' the chain.
        WriteException(writer, ex.InnerException)
        writer.WriteEndElement()
    End Sub
End Class
