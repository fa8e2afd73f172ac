''' <summary>
''' Application exception that carries a numeric error code beside its message; the code is set once
''' in the constructor and is read-only afterwards.
''' </summary>
Public Class ODBCException
    Inherits System.ApplicationException

    Private _errorCode As Integer = 0

    Public ReadOnly Property ErrorCode() As Integer
        Get
            Return _errorCode
        End Get
    End Property

    Public Sub New(ByVal message As String, ByVal errorCode As Integer)
        MyBase.New(message)
        _errorCode = errorCode
    End Sub
End Class
