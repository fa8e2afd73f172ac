' Stand-in for the licensed component Xceed.Compression, written from its callers
' (MessageCompressionExtension in DataAccess and ShipperService). The component needs a purchased licence key; no
' key is valid here, so Compress and Decompress always refuse with a LicenseException. The
' shipped configurations leave the compression extension off.
Imports System.ComponentModel

Namespace Xceed.Compression

    Public Enum CompressionMethod
        Stored
        Deflated
        Deflated64
    End Enum

    Public Enum CompressionLevel
        None
        Lowest
        Normal
        Highest
    End Enum

    ''' <summary>Holds the licence key that a program sets before compressing.</summary>
    Public NotInheritable Class Licenser

        Private Shared _licenseKey As String = String.Empty

        Private Sub New()
        End Sub

        Public Shared Property LicenseKey() As String
            Get
                Return _licenseKey
            End Get
            Set(ByVal Value As String)
                _licenseKey = Value
            End Set
        End Property

        ''' <summary>No key is accepted: every use of the component is refused.</summary>
        Friend Shared Sub Validate(ByVal type As Type)
            Throw New LicenseException(type, Nothing, String.Format("The licence key '{0}' is not valid for {1}.", _licenseKey, type.FullName))
        End Sub

    End Class

    Public NotInheritable Class QuickCompression

        Private Sub New()
        End Sub

        Public Shared Function Compress(ByVal buffer() As Byte, ByVal method As CompressionMethod, ByVal level As CompressionLevel) As Byte()
            Licenser.Validate(GetType(QuickCompression))
            Return Nothing
        End Function

        Public Shared Function Decompress(ByVal buffer() As Byte, ByVal method As CompressionMethod) As Byte()
            Licenser.Validate(GetType(QuickCompression))
            Return Nothing
        End Function

    End Class

End Namespace
