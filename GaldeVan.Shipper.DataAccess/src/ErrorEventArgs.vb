' Carries a source string and a message, both fixed by the constructor and exposed read-only, as
' the data passed with an event.
Imports System

Public Class ErrorEventArgs
    Inherits EventArgs

    Private _message As String
    Private _source As String
    
    Public Sub New(ByVal source As String, ByVal message As String)
        _message = message
        _source = source
    End Sub

    Public ReadOnly Property Message() As String
        Get
            Return _message
        End Get
    End Property

    Public ReadOnly Property Source() As String
        Get
            Return _source
        End Get
    End Property
End Class
