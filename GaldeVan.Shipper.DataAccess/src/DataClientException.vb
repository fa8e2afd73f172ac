''' <summary>
''' Exception type with the four standard ApplicationException constructors, each passing its
''' arguments to the base class; TestMDAC in DatabaseUtilities throws it when the data access
''' components are missing or too old.
''' </summary>
Public Class DataClientException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
