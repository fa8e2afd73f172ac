''' <summary>
''' Typed enumerator over String values: advance, read Current, or restart.
''' </summary>
Public Interface IStringEnumerator
    
    ReadOnly Property Current As String

    Function MoveNext() As Boolean

    Sub Reset()
End Interface
