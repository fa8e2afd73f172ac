Partial Public Class ServiceConfiguration

    ''' <summary>
    ''' The configuration stored in ShipperService.config (the default section of the site's
    ''' applicationConfigurationManagement settings), read afresh on each call. When the file holds
    ''' none yet, a new configuration is made, which writes the file with the defaults.
    ''' </summary>
    Public Shared Function Instance() As ServiceConfiguration
        Dim config As ServiceConfiguration = CType(GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Read(), ServiceConfiguration)
        If config Is Nothing Then
            config = New ServiceConfiguration()
        End If
        Return config
    End Function

End Class
