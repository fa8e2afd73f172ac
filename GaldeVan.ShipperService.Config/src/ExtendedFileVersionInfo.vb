''' <summary>
''' The file version of a service assembly together with its AssemblyConfiguration text.
''' </summary>
Public Class ExtendedFileVersionInfo
    Public Version As System.Diagnostics.FileVersionInfo
    Public Configuration As String
End Class
