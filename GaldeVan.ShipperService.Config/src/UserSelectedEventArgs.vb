''' <summary>
''' Carries the name of the user picked in the user list; empty when none is picked.
''' </summary>
Public Class UserSelectedEventArgs
    Inherits EventArgs

    Private _name As String

    Public Sub New(ByVal name As String)
        _name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property
End Class
