' Stand-in for GotDotNet.Exslt.ExsltTransform (the EXSLT.NET library): loads and runs a stylesheet
' through the framework's XslCompiledTransform, which also knows the EXSLT common functions
' (exsl:node-set, exsl:object-type).
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl

Namespace GotDotNet.Exslt

    Public Class ExsltTransform
        Private _transform As New XslCompiledTransform

        Public Sub Load(ByVal stylesheetUri As String, ByVal resolver As XmlResolver)
            _transform.Load(stylesheetUri, XsltSettings.Default, resolver)
        End Sub

        Public Sub Transform(ByVal input As IXPathNavigable, ByVal arguments As XsltArgumentList, ByVal output As TextWriter)
            _transform.Transform(input, arguments, output)
        End Sub
    End Class

End Namespace
