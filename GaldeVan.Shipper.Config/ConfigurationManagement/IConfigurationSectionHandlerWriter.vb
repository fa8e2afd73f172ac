''' <summary>
''' A section handler that can also turn its section object back into XML, so that
''' ConfigurationManager.Write can store it.
''' </summary>
Public Interface IConfigurationSectionHandlerWriter
    Inherits System.Configuration.IConfigurationSectionHandler

    Function Serialize(ByVal value As Object) As XmlNode

End Interface
