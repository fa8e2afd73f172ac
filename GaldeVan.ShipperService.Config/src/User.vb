' Holds one user's settings in a form XmlSerializer can read and write, under lowercase element
' names, with the filters nested as "filter" items inside a "filters" element. The style and the
' three flag settings start at their Default values, so a setting that was never chosen stays
' apart from an explicit one.
Imports System.Xml.Serialization

<XmlTypeAttribute(TypeName:="user")> _
Public Class User
    ''' <summary>
    ''' XmlSerializer creates instances through this parameterless constructor when reading XML.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub

    <XmlArrayAttribute("filters"), _
    XmlArrayItem("filter", IsNullable:=False)> _
    Public Property Filters As String()

    <XmlElementAttribute(ElementName:="name", IsNullable:=False)> _
    Public Property Name As String

    <XmlElementAttribute(ElementName:="sendCustomerEmail", IsNullable:=False)> _
    Public Property SendCustomerEmail As DefaultableBoolean = DefaultableBoolean.Default

    <XmlElementAttribute(ElementName:="style", IsNullable:=False)> _
    Public Property Style As DefaultableString = DefaultableString.Default

    <XmlElementAttribute(ElementName:="updateCustomerAddress", IsNullable:=False)> _
    Public Property UpdateCustomerAddress As DefaultableBoolean = DefaultableBoolean.Default

    <XmlElementAttribute(ElementName:="updatePaymentStatus", IsNullable:=False)> _
    Public Property UpdatePaymentStatus As DefaultableBoolean = DefaultableBoolean.Default

End Class
