Partial Public Class StringCollection

    ''' <summary>
    ''' Marks the constructor that the wrappers use.
    ''' </summary>
    Private Enum Tag
        ''' <summary>
        ''' The single member only selects the private constructor; its value is never read.
        ''' </summary>
        [Default]
    End Enum

    Private Function IStringList_Contains(ByVal value As String) As Boolean Implements IStringList.Contains
        Return Me.Contains(value)
    End Function

    ''' <summary>
    ''' Forwards to the Overridable CopyTo, so a wrapper's override is reached through the
    ''' interface.
    ''' </summary>
    Private Sub IStringInterface_CopyTo(ByVal array As String(), ByVal arrayIndex As Integer) Implements IStringInterface.CopyTo
        Me.CopyTo(array, arrayIndex)
    End Sub

End Class
