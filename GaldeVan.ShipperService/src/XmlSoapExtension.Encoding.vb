Imports System.Text
Imports System.Web

''' <summary>
''' The rest of XmlSoapExtension (compiled from DataAccess's XmlSoapExtension.vb): the encodings the
''' service's extensions write the request and the response with, those of the current request.
''' </summary>
Partial Public Class XmlSoapExtension

    Protected Function GetRequestEncoding() As Encoding
        If HttpContext.Current Is Nothing Then Return New UTF8Encoding(False)
        Return HttpContext.Current.Request.ContentEncoding
    End Function

    Protected Function GetResponseEncoding() As Encoding
        If HttpContext.Current Is Nothing Then Return New UTF8Encoding(False)
        Return HttpContext.Current.Response.ContentEncoding
    End Function

End Class
