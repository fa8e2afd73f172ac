Imports System

'An enumerator over items of type User.
Public Interface IUserEnumerator
    Function MoveNext() As Boolean
    ReadOnly Property Current() As User
    Sub Reset()
End Interface
