''' <summary>
''' Custom user collection class since the built in generic collectionbase does not
''' support consistent handling of objects when sorting.
''' </summary>
<Serializable()> _
Public Class UserCollection
    Inherits List(Of User)

    ''' <summary>
    ''' Determine if the collection contains the object with given name.
    ''' </summary>
    ''' <returns>True or False</returns>
    Public Function ContainsKey(ByVal name As String) As Boolean
        For Each u As User In Me
            ' Case is ignored under the current culture, so "Bob" matches "BOB". A Nothing name
            ' matches only users whose Name is Nothing.
            If String.Compare(u.Name, name, True) = 0 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Retrieve a user by name
    ''' </summary>
    Public Function GetByKey(ByVal name As String) As User
        For Each u As User In Me
            If String.Compare(u.Name, name, True) = 0 Then
                ' The first match wins when names differ only in case.
                Return u
            End If
        Next

        Return Nothing
    End Function
End Class
