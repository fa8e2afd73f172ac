''' <summary>
''' Application exception tied to one carrier: each constructor stores the given guid, read back
''' through CarrierGuid, beside the message and, in the second overload, an inner exception passed
''' to the base.
''' </summary>
Public Class CarrierException
    Inherits System.ApplicationException

#Region " Properties "
    Private _guid As String
    Public ReadOnly Property CarrierGuid() As String
        Get
            Return _guid
        End Get
    End Property

#End Region


#Region " Constructor "

    Public Sub New(ByVal guid As String, ByVal message As String)

        MyBase.New(message)
        Me._guid = guid

    End Sub

    Public Sub New(ByVal guid As String, ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
        Me._guid = guid
    End Sub
#End Region

End Class
